Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The program's images (My Project\Resources.resx), read through one ResourceManager.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("BrateNo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property AddPlus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AddPlus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BetterGradientBlueButton1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BetterGradientBlueButton1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BetterGradientOrangeButton() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BetterGradientOrangeButton", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blue_calendar_20() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blue_calendar_20", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancelDoc() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancelDoc", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CheckDefault() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CheckDefault", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CheckedDefault() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CheckedDefault", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DefaultCustomerGridView() As String
            Get
                Return ResourceManager.GetString("DefaultCustomerGridView", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Disable16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Disable16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Enable() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Enable", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property eventDetails() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("eventDetails", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property export() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("export", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GovLotSearch() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GovLotSearch", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hand() As Byte()
            Get
                Return CType(ResourceManager.GetObject("hand", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property hand2() As Byte()
            Get
                Return CType(ResourceManager.GetObject("hand2", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property ImageViewerDetachViewer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ImageViewerDetachViewer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Import() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Import", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property info_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("info_16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LeftBorderDisabledArrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LeftBorderDisabledArrow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LeftBorderEnabledArrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LeftBorderEnabledArrow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property loadingcirclests() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("loadingcirclests", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LoginLogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LoginLogo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MarriageLicenses() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MarriageLicenses", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menu_blue_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("menu_blue_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NotePad() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NotePad", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property preview() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("preview", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property print() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("print", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property red_flag() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("red_flag", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RedExclamationBall() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RedExclamationBall", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RightBorderDisabledArrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RightBorderDisabledArrow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RightBorderEnabledArrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RightBorderEnabledArrow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SearchImage() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SearchImage", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SingleStackDashboard() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SingleStackDashboard", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property small_flag_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("small_flag_blue", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ThreeStackDashboard() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ThreeStackDashboard", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Transactions() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Transactions", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TrashDeleteBlackAndRed() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TrashDeleteBlackAndRed", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TwoStackDashboard() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TwoStackDashboard", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property unlock() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("unlock", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ValidationRequired() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ValidationRequired", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
