Namespace BrateNo.Controls.Widgets
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeatherWidget
    Inherits BrateNo.Controls.Core.AWidget

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelView = New System.Windows.Forms.Panel()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.PanelWeather = New System.Windows.Forms.Panel()
        Me.LabelAsOf = New System.Windows.Forms.Label()
        Me.LabelHeader = New System.Windows.Forms.Label()
        Me.PictureBoxCurrentConditions = New System.Windows.Forms.PictureBox()
        Me.LabelCurrentConditions = New System.Windows.Forms.Label()
        Me.PanelCurrentConditions = New System.Windows.Forms.Panel()
        Me.LabelCurrentTemp = New System.Windows.Forms.Label()
        Me.PictureBoxPoweredByYahoo = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanelForecast = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelDay1Name = New System.Windows.Forms.Label()
        Me.LabelDay2Name = New System.Windows.Forms.Label()
        Me.LabelDay3Name = New System.Windows.Forms.Label()
        Me.LabelDay4Name = New System.Windows.Forms.Label()
        Me.LabelDay5Name = New System.Windows.Forms.Label()
        Me.PictureBoxDay1 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDay2 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDay3 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDay4 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDay5 = New System.Windows.Forms.PictureBox()
        Me.LabelDescriptionDay1 = New System.Windows.Forms.Label()
        Me.LabelDescriptionDay2 = New System.Windows.Forms.Label()
        Me.LabelDescriptionDay3 = New System.Windows.Forms.Label()
        Me.LabelDescriptionDay4 = New System.Windows.Forms.Label()
        Me.LabelDescriptionDay5 = New System.Windows.Forms.Label()
        Me.LabelDay1High = New System.Windows.Forms.Label()
        Me.LabelDay2High = New System.Windows.Forms.Label()
        Me.LabelDay3High = New System.Windows.Forms.Label()
        Me.LabelDay4High = New System.Windows.Forms.Label()
        Me.LabelDay5High = New System.Windows.Forms.Label()
        Me.LabelDay1Low = New System.Windows.Forms.Label()
        Me.LabelDay2Low = New System.Windows.Forms.Label()
        Me.LabelDay3Low = New System.Windows.Forms.Label()
        Me.LabelDay4Low = New System.Windows.Forms.Label()
        Me.LabelDay5Low = New System.Windows.Forms.Label()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PanelConfiguration = New System.Windows.Forms.Panel()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextEditZipCode = New DevExpress.XtraEditors.TextEdit()
        Me.SimpleButtonSave = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButtonCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.layoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelView.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        Me.PanelWeather.SuspendLayout()
        CType(Me.PictureBoxCurrentConditions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCurrentConditions.SuspendLayout()
        CType(Me.PictureBoxPoweredByYahoo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelForecast.SuspendLayout()
        CType(Me.PictureBoxDay1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDay2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDay3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDay4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDay5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelConfiguration.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.TextEditZipCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelView
        '
        Me.PanelView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelView.AutoScroll = True
        Me.PanelView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelView.Controls.Add(Me.LayoutControl2)
        Me.PanelView.Location = New System.Drawing.Point(0, 0)
        Me.PanelView.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelView.Name = "PanelView"
        Me.PanelView.Size = New System.Drawing.Size(459, 500)
        Me.PanelView.TabIndex = 0
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.PanelWeather)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(522, 106, 601, 350)
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(457, 498)
        Me.LayoutControl2.TabIndex = 2
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'PanelWeather
        '
        Me.PanelWeather.Controls.Add(Me.LabelAsOf)
        Me.PanelWeather.Controls.Add(Me.LabelHeader)
        Me.PanelWeather.Controls.Add(Me.PictureBoxCurrentConditions)
        Me.PanelWeather.Controls.Add(Me.LabelCurrentConditions)
        Me.PanelWeather.Controls.Add(Me.PanelCurrentConditions)
        Me.PanelWeather.Controls.Add(Me.PictureBoxPoweredByYahoo)
        Me.PanelWeather.Controls.Add(Me.TableLayoutPanelForecast)
        Me.PanelWeather.Location = New System.Drawing.Point(12, 12)
        Me.PanelWeather.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelWeather.Name = "PanelWeather"
        Me.PanelWeather.Size = New System.Drawing.Size(433, 474)
        Me.PanelWeather.TabIndex = 13
        '
        'LabelAsOf
        '
        Me.LabelAsOf.AutoSize = True
        Me.LabelAsOf.Location = New System.Drawing.Point(0, 24)
        Me.LabelAsOf.MaximumSize = New System.Drawing.Size(0, 20)
        Me.LabelAsOf.Name = "LabelAsOf"
        Me.LabelAsOf.Size = New System.Drawing.Size(46, 13)
        Me.LabelAsOf.TabIndex = 26
        Me.LabelAsOf.Text = "As Of..."
        '
        'LabelHeader
        '
        Me.LabelHeader.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LabelHeader.Location = New System.Drawing.Point(0, 2)
        Me.LabelHeader.Name = "LabelHeader"
        Me.LabelHeader.Size = New System.Drawing.Size(435, 20)
        Me.LabelHeader.TabIndex = 22
        Me.LabelHeader.Text = "Current Conditions"
        '
        'PictureBoxCurrentConditions
        '
        Me.PictureBoxCurrentConditions.Location = New System.Drawing.Point(0, 50)
        Me.PictureBoxCurrentConditions.MaximumSize = New System.Drawing.Size(50, 0)
        Me.PictureBoxCurrentConditions.MinimumSize = New System.Drawing.Size(50, 0)
        Me.PictureBoxCurrentConditions.Name = "PictureBoxCurrentConditions"
        Me.PictureBoxCurrentConditions.Size = New System.Drawing.Size(50, 55)
        Me.PictureBoxCurrentConditions.TabIndex = 21
        Me.PictureBoxCurrentConditions.TabStop = False
        '
        'LabelCurrentConditions
        '
        Me.LabelCurrentConditions.Location = New System.Drawing.Point(133, 50)
        Me.LabelCurrentConditions.Name = "LabelCurrentConditions"
        Me.LabelCurrentConditions.Size = New System.Drawing.Size(302, 55)
        Me.LabelCurrentConditions.TabIndex = 23
        '
        'PanelCurrentConditions
        '
        Me.PanelCurrentConditions.Controls.Add(Me.LabelCurrentTemp)
        Me.PanelCurrentConditions.Location = New System.Drawing.Point(48, 50)
        Me.PanelCurrentConditions.Name = "PanelCurrentConditions"
        Me.PanelCurrentConditions.Size = New System.Drawing.Size(81, 55)
        Me.PanelCurrentConditions.TabIndex = 24
        '
        'LabelCurrentTemp
        '
        Me.LabelCurrentTemp.AutoSize = True
        Me.LabelCurrentTemp.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.LabelCurrentTemp.Location = New System.Drawing.Point(5, 8)
        Me.LabelCurrentTemp.MaximumSize = New System.Drawing.Size(75, 0)
        Me.LabelCurrentTemp.MinimumSize = New System.Drawing.Size(55, 0)
        Me.LabelCurrentTemp.Name = "LabelCurrentTemp"
        Me.LabelCurrentTemp.Size = New System.Drawing.Size(55, 33)
        Me.LabelCurrentTemp.TabIndex = 10
        '
        'PictureBoxPoweredByYahoo
        '
        Me.PictureBoxPoweredByYahoo.Location = New System.Drawing.Point(3, 371)
        Me.PictureBoxPoweredByYahoo.MaximumSize = New System.Drawing.Size(104, 25)
        Me.PictureBoxPoweredByYahoo.MinimumSize = New System.Drawing.Size(104, 25)
        Me.PictureBoxPoweredByYahoo.Name = "PictureBoxPoweredByYahoo"
        Me.PictureBoxPoweredByYahoo.Size = New System.Drawing.Size(104, 25)
        Me.PictureBoxPoweredByYahoo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxPoweredByYahoo.TabIndex = 15
        Me.PictureBoxPoweredByYahoo.TabStop = False
        '
        'TableLayoutPanelForecast
        '
        Me.TableLayoutPanelForecast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelForecast.ColumnCount = 5
        Me.TableLayoutPanelForecast.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelForecast.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanelForecast.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.8169!))
        Me.TableLayoutPanelForecast.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.25821!))
        Me.TableLayoutPanelForecast.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.25821!))
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay1Name, 0, 0)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay2Name, 0, 1)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay3Name, 0, 2)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay4Name, 0, 3)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay5Name, 0, 4)
        Me.TableLayoutPanelForecast.Controls.Add(Me.PictureBoxDay1, 1, 0)
        Me.TableLayoutPanelForecast.Controls.Add(Me.PictureBoxDay2, 1, 1)
        Me.TableLayoutPanelForecast.Controls.Add(Me.PictureBoxDay3, 1, 2)
        Me.TableLayoutPanelForecast.Controls.Add(Me.PictureBoxDay4, 1, 3)
        Me.TableLayoutPanelForecast.Controls.Add(Me.PictureBoxDay5, 1, 4)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDescriptionDay1, 2, 0)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDescriptionDay2, 2, 1)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDescriptionDay3, 2, 2)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDescriptionDay4, 2, 3)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDescriptionDay5, 2, 4)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay1High, 3, 0)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay2High, 3, 1)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay3High, 3, 2)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay4High, 3, 3)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay5High, 3, 4)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay1Low, 4, 0)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay2Low, 4, 1)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay3Low, 4, 2)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay4Low, 4, 3)
        Me.TableLayoutPanelForecast.Controls.Add(Me.LabelDay5Low, 4, 4)
        Me.TableLayoutPanelForecast.Location = New System.Drawing.Point(0, 113)
        Me.TableLayoutPanelForecast.MaximumSize = New System.Drawing.Size(435, 250)
        Me.TableLayoutPanelForecast.MinimumSize = New System.Drawing.Size(0, 250)
        Me.TableLayoutPanelForecast.Name = "TableLayoutPanelForecast"
        Me.TableLayoutPanelForecast.RowCount = 5
        Me.TableLayoutPanelForecast.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelForecast.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelForecast.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelForecast.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelForecast.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelForecast.Size = New System.Drawing.Size(433, 250)
        Me.TableLayoutPanelForecast.TabIndex = 14
        '
        'LabelDay1Name
        '
        Me.LabelDay1Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelDay1Name.AutoSize = True
        Me.LabelDay1Name.Location = New System.Drawing.Point(3, 18)
        Me.LabelDay1Name.Name = "LabelDay1Name"
        Me.LabelDay1Name.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay1Name.TabIndex = 0
        '
        'LabelDay2Name
        '
        Me.LabelDay2Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelDay2Name.AutoSize = True
        Me.LabelDay2Name.Location = New System.Drawing.Point(3, 68)
        Me.LabelDay2Name.Name = "LabelDay2Name"
        Me.LabelDay2Name.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay2Name.TabIndex = 1
        '
        'LabelDay3Name
        '
        Me.LabelDay3Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelDay3Name.AutoSize = True
        Me.LabelDay3Name.Location = New System.Drawing.Point(3, 118)
        Me.LabelDay3Name.Name = "LabelDay3Name"
        Me.LabelDay3Name.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay3Name.TabIndex = 2
        '
        'LabelDay4Name
        '
        Me.LabelDay4Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelDay4Name.AutoSize = True
        Me.LabelDay4Name.Location = New System.Drawing.Point(3, 168)
        Me.LabelDay4Name.Name = "LabelDay4Name"
        Me.LabelDay4Name.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay4Name.TabIndex = 3
        '
        'LabelDay5Name
        '
        Me.LabelDay5Name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelDay5Name.AutoSize = True
        Me.LabelDay5Name.Location = New System.Drawing.Point(3, 218)
        Me.LabelDay5Name.Name = "LabelDay5Name"
        Me.LabelDay5Name.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay5Name.TabIndex = 4
        '
        'PictureBoxDay1
        '
        Me.PictureBoxDay1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBoxDay1.Location = New System.Drawing.Point(25, 9)
        Me.PictureBoxDay1.MaximumSize = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay1.MinimumSize = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay1.Name = "PictureBoxDay1"
        Me.PictureBoxDay1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay1.TabIndex = 5
        Me.PictureBoxDay1.TabStop = False
        '
        'PictureBoxDay2
        '
        Me.PictureBoxDay2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBoxDay2.Location = New System.Drawing.Point(25, 59)
        Me.PictureBoxDay2.MaximumSize = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay2.MinimumSize = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay2.Name = "PictureBoxDay2"
        Me.PictureBoxDay2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay2.TabIndex = 6
        Me.PictureBoxDay2.TabStop = False
        '
        'PictureBoxDay3
        '
        Me.PictureBoxDay3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBoxDay3.Location = New System.Drawing.Point(25, 109)
        Me.PictureBoxDay3.MaximumSize = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay3.MinimumSize = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay3.Name = "PictureBoxDay3"
        Me.PictureBoxDay3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay3.TabIndex = 7
        Me.PictureBoxDay3.TabStop = False
        '
        'PictureBoxDay4
        '
        Me.PictureBoxDay4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBoxDay4.Location = New System.Drawing.Point(25, 159)
        Me.PictureBoxDay4.MaximumSize = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay4.MinimumSize = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay4.Name = "PictureBoxDay4"
        Me.PictureBoxDay4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay4.TabIndex = 8
        Me.PictureBoxDay4.TabStop = False
        '
        'PictureBoxDay5
        '
        Me.PictureBoxDay5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBoxDay5.Location = New System.Drawing.Point(25, 209)
        Me.PictureBoxDay5.MaximumSize = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay5.MinimumSize = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay5.Name = "PictureBoxDay5"
        Me.PictureBoxDay5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxDay5.TabIndex = 9
        Me.PictureBoxDay5.TabStop = False
        '
        'LabelDescriptionDay1
        '
        Me.LabelDescriptionDay1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDescriptionDay1.AutoSize = True
        Me.LabelDescriptionDay1.Location = New System.Drawing.Point(189, 18)
        Me.LabelDescriptionDay1.Name = "LabelDescriptionDay1"
        Me.LabelDescriptionDay1.Size = New System.Drawing.Size(0, 13)
        Me.LabelDescriptionDay1.TabIndex = 10
        '
        'LabelDescriptionDay2
        '
        Me.LabelDescriptionDay2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDescriptionDay2.AutoSize = True
        Me.LabelDescriptionDay2.Location = New System.Drawing.Point(189, 68)
        Me.LabelDescriptionDay2.Name = "LabelDescriptionDay2"
        Me.LabelDescriptionDay2.Size = New System.Drawing.Size(0, 13)
        Me.LabelDescriptionDay2.TabIndex = 11
        '
        'LabelDescriptionDay3
        '
        Me.LabelDescriptionDay3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDescriptionDay3.AutoSize = True
        Me.LabelDescriptionDay3.Location = New System.Drawing.Point(189, 118)
        Me.LabelDescriptionDay3.Name = "LabelDescriptionDay3"
        Me.LabelDescriptionDay3.Size = New System.Drawing.Size(0, 13)
        Me.LabelDescriptionDay3.TabIndex = 12
        '
        'LabelDescriptionDay4
        '
        Me.LabelDescriptionDay4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDescriptionDay4.AutoSize = True
        Me.LabelDescriptionDay4.Location = New System.Drawing.Point(189, 168)
        Me.LabelDescriptionDay4.Name = "LabelDescriptionDay4"
        Me.LabelDescriptionDay4.Size = New System.Drawing.Size(0, 13)
        Me.LabelDescriptionDay4.TabIndex = 13
        '
        'LabelDescriptionDay5
        '
        Me.LabelDescriptionDay5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDescriptionDay5.AutoSize = True
        Me.LabelDescriptionDay5.Location = New System.Drawing.Point(189, 218)
        Me.LabelDescriptionDay5.Name = "LabelDescriptionDay5"
        Me.LabelDescriptionDay5.Size = New System.Drawing.Size(0, 13)
        Me.LabelDescriptionDay5.TabIndex = 14
        '
        'LabelDay1High
        '
        Me.LabelDay1High.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDay1High.AutoSize = True
        Me.LabelDay1High.Location = New System.Drawing.Point(334, 18)
        Me.LabelDay1High.MaximumSize = New System.Drawing.Size(40, 0)
        Me.LabelDay1High.Name = "LabelDay1High"
        Me.LabelDay1High.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay1High.TabIndex = 15
        '
        'LabelDay2High
        '
        Me.LabelDay2High.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDay2High.AutoSize = True
        Me.LabelDay2High.Location = New System.Drawing.Point(334, 68)
        Me.LabelDay2High.MaximumSize = New System.Drawing.Size(40, 0)
        Me.LabelDay2High.Name = "LabelDay2High"
        Me.LabelDay2High.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay2High.TabIndex = 16
        '
        'LabelDay3High
        '
        Me.LabelDay3High.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDay3High.AutoSize = True
        Me.LabelDay3High.Location = New System.Drawing.Point(334, 118)
        Me.LabelDay3High.MaximumSize = New System.Drawing.Size(40, 0)
        Me.LabelDay3High.Name = "LabelDay3High"
        Me.LabelDay3High.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay3High.TabIndex = 17
        '
        'LabelDay4High
        '
        Me.LabelDay4High.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDay4High.AutoSize = True
        Me.LabelDay4High.Location = New System.Drawing.Point(334, 168)
        Me.LabelDay4High.MaximumSize = New System.Drawing.Size(40, 0)
        Me.LabelDay4High.Name = "LabelDay4High"
        Me.LabelDay4High.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay4High.TabIndex = 18
        '
        'LabelDay5High
        '
        Me.LabelDay5High.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDay5High.AutoSize = True
        Me.LabelDay5High.Location = New System.Drawing.Point(334, 218)
        Me.LabelDay5High.MaximumSize = New System.Drawing.Size(40, 0)
        Me.LabelDay5High.Name = "LabelDay5High"
        Me.LabelDay5High.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay5High.TabIndex = 19
        '
        'LabelDay1Low
        '
        Me.LabelDay1Low.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDay1Low.AutoSize = True
        Me.LabelDay1Low.Location = New System.Drawing.Point(400, 18)
        Me.LabelDay1Low.MaximumSize = New System.Drawing.Size(40, 0)
        Me.LabelDay1Low.Name = "LabelDay1Low"
        Me.LabelDay1Low.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay1Low.TabIndex = 20
        '
        'LabelDay2Low
        '
        Me.LabelDay2Low.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDay2Low.AutoSize = True
        Me.LabelDay2Low.Location = New System.Drawing.Point(400, 68)
        Me.LabelDay2Low.MaximumSize = New System.Drawing.Size(40, 0)
        Me.LabelDay2Low.Name = "LabelDay2Low"
        Me.LabelDay2Low.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay2Low.TabIndex = 21
        '
        'LabelDay3Low
        '
        Me.LabelDay3Low.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDay3Low.AutoSize = True
        Me.LabelDay3Low.Location = New System.Drawing.Point(400, 118)
        Me.LabelDay3Low.MaximumSize = New System.Drawing.Size(40, 0)
        Me.LabelDay3Low.Name = "LabelDay3Low"
        Me.LabelDay3Low.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay3Low.TabIndex = 22
        '
        'LabelDay4Low
        '
        Me.LabelDay4Low.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDay4Low.AutoSize = True
        Me.LabelDay4Low.Location = New System.Drawing.Point(400, 168)
        Me.LabelDay4Low.MaximumSize = New System.Drawing.Size(40, 0)
        Me.LabelDay4Low.Name = "LabelDay4Low"
        Me.LabelDay4Low.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay4Low.TabIndex = 23
        '
        'LabelDay5Low
        '
        Me.LabelDay5Low.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelDay5Low.AutoSize = True
        Me.LabelDay5Low.Location = New System.Drawing.Point(400, 218)
        Me.LabelDay5Low.MaximumSize = New System.Drawing.Size(40, 0)
        Me.LabelDay5Low.Name = "LabelDay5Low"
        Me.LabelDay5Low.Size = New System.Drawing.Size(0, 13)
        Me.LabelDay5Low.TabIndex = 24
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(457, 498)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.PanelWeather
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(437, 478)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'PanelConfiguration
        '
        Me.PanelConfiguration.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelConfiguration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelConfiguration.Controls.Add(Me.LayoutControl1)
        Me.PanelConfiguration.Location = New System.Drawing.Point(0, 500)
        Me.PanelConfiguration.Name = "PanelConfiguration"
        Me.PanelConfiguration.Size = New System.Drawing.Size(459, 400)
        Me.PanelConfiguration.TabIndex = 1
        Me.PanelConfiguration.Visible = False
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.Label1)
        Me.LayoutControl1.Controls.Add(Me.TextEditZipCode)
        Me.LayoutControl1.Controls.Add(Me.SimpleButtonSave)
        Me.LayoutControl1.Controls.Add(Me.SimpleButtonCancel)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(697, 571, 546, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(457, 398)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(433, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Weather Configuration"
        '
        'TextEditZipCode
        '
        Me.TextEditZipCode.Location = New System.Drawing.Point(94, 36)
        Me.TextEditZipCode.MaximumSize = New System.Drawing.Size(50, 0)
        Me.TextEditZipCode.MinimumSize = New System.Drawing.Size(50, 0)
        Me.TextEditZipCode.Name = "TextEditZipCode"
        Me.TextEditZipCode.Size = New System.Drawing.Size(50, 20)
        Me.TextEditZipCode.StyleController = Me.LayoutControl1
        Me.TextEditZipCode.TabIndex = 4
        '
        'SimpleButtonSave
        '
        Me.SimpleButtonSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SimpleButtonSave.Location = New System.Drawing.Point(299, 363)
        Me.SimpleButtonSave.Name = "SimpleButtonSave"
        Me.SimpleButtonSave.Size = New System.Drawing.Size(66, 23)
        Me.SimpleButtonSave.StyleController = Me.LayoutControl1
        Me.SimpleButtonSave.TabIndex = 5
        Me.SimpleButtonSave.Text = "Save"
        '
        'SimpleButtonCancel
        '
        Me.SimpleButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SimpleButtonCancel.Location = New System.Drawing.Point(379, 363)
        Me.SimpleButtonCancel.Name = "SimpleButtonCancel"
        Me.SimpleButtonCancel.Size = New System.Drawing.Size(66, 23)
        Me.SimpleButtonCancel.StyleController = Me.LayoutControl1
        Me.SimpleButtonCancel.TabIndex = 6
        Me.SimpleButtonCancel.Text = "Cancel"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutControlItem1, Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.EmptySpaceItem2, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(457, 398)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'layoutControlItem1
        '
        Me.layoutControlItem1.Control = Me.TextEditZipCode
        Me.layoutControlItem1.CustomizationFormText = "layoutControlItem1"
        Me.layoutControlItem1.Location = New System.Drawing.Point(0, 24)
        Me.layoutControlItem1.Name = "layoutControlItem1"
        Me.layoutControlItem1.Size = New System.Drawing.Size(437, 24)
        Me.layoutControlItem1.Text = "Zip/Postal Code:"
        Me.layoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.layoutControlItem1.TextSize = New System.Drawing.Size(79, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.Label1
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 24)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(24, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(437, 24)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(437, 303)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.SimpleButtonSave
        Me.LayoutControlItem3.CustomizationFormText = "layoutControlItem1"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(287, 351)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(70, 27)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(70, 27)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(70, 27)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "layoutControlItem1"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.SimpleButtonCancel
        Me.LayoutControlItem4.CustomizationFormText = "layoutControlItem2"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(367, 351)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(70, 27)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(70, 27)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(70, 27)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "layoutControlItem2"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "emptySpaceItem1"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(357, 351)
        Me.EmptySpaceItem2.MaxSize = New System.Drawing.Size(10, 27)
        Me.EmptySpaceItem2.MinSize = New System.Drawing.Size(10, 27)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(10, 27)
        Me.EmptySpaceItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem2.Text = "emptySpaceItem1"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "emptySpaceItem2"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 351)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(287, 27)
        Me.EmptySpaceItem3.Text = "emptySpaceItem2"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(18, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 20)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Max headlines to show:"
        '
        'Appearance
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        '
        'WeatherWidget
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelConfiguration)
        Me.Controls.Add(Me.PanelView)
        Me.Name = "WeatherWidget"
        Me.Size = New System.Drawing.Size(459, 900)
        Me.PanelView.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        Me.PanelWeather.ResumeLayout(False)
        Me.PanelWeather.PerformLayout()
        CType(Me.PictureBoxCurrentConditions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCurrentConditions.ResumeLayout(False)
        Me.PanelCurrentConditions.PerformLayout()
        CType(Me.PictureBoxPoweredByYahoo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelForecast.ResumeLayout(False)
        Me.TableLayoutPanelForecast.PerformLayout()
        CType(Me.PictureBoxDay1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDay2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDay3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDay4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDay5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelConfiguration.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.TextEditZipCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelView As System.Windows.Forms.Panel
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents PanelConfiguration As System.Windows.Forms.Panel
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextEditZipCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents layoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleButtonSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButtonCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents PanelWeather As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanelForecast As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelDay1Name As System.Windows.Forms.Label
    Friend WithEvents LabelDay2Name As System.Windows.Forms.Label
    Friend WithEvents LabelDay3Name As System.Windows.Forms.Label
    Friend WithEvents LabelDay4Name As System.Windows.Forms.Label
    Friend WithEvents LabelDay5Name As System.Windows.Forms.Label
    Friend WithEvents PictureBoxDay1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxDay2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxDay3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxDay4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxDay5 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelDescriptionDay1 As System.Windows.Forms.Label
    Friend WithEvents LabelDescriptionDay2 As System.Windows.Forms.Label
    Friend WithEvents LabelDescriptionDay3 As System.Windows.Forms.Label
    Friend WithEvents LabelDescriptionDay4 As System.Windows.Forms.Label
    Friend WithEvents LabelDescriptionDay5 As System.Windows.Forms.Label
    Friend WithEvents LabelDay1High As System.Windows.Forms.Label
    Friend WithEvents LabelDay2High As System.Windows.Forms.Label
    Friend WithEvents LabelDay3High As System.Windows.Forms.Label
    Friend WithEvents LabelDay4High As System.Windows.Forms.Label
    Friend WithEvents LabelDay5High As System.Windows.Forms.Label
    Friend WithEvents LabelDay1Low As System.Windows.Forms.Label
    Friend WithEvents LabelDay2Low As System.Windows.Forms.Label
    Friend WithEvents LabelDay3Low As System.Windows.Forms.Label
    Friend WithEvents LabelDay4Low As System.Windows.Forms.Label
    Friend WithEvents LabelDay5Low As System.Windows.Forms.Label
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PictureBoxPoweredByYahoo As System.Windows.Forms.PictureBox
    Friend WithEvents LabelHeader As System.Windows.Forms.Label
    Friend WithEvents PictureBoxCurrentConditions As System.Windows.Forms.PictureBox
    Friend WithEvents LabelCurrentConditions As System.Windows.Forms.Label
    Friend WithEvents PanelCurrentConditions As System.Windows.Forms.Panel
    Friend WithEvents LabelCurrentTemp As System.Windows.Forms.Label
    Friend WithEvents LabelAsOf As System.Windows.Forms.Label
End Class
End Namespace
