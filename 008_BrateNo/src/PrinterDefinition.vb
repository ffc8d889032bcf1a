' Holds a printer name, paper source and paper size, and packs them into one "name|source|size"
' string and back.
Namespace BrateNo
Public Class PrinterDefinition
    Public Property PrinterName() As String
        Get
            Return mPrinterName
        End Get
        Set(ByVal value As String)
            mPrinterName = value
        End Set
    End Property
    Private mPrinterName As String
    Public Property PaperSource() As String
        Get
            Return mPaperSource
        End Get
        Set(ByVal value As String)
            mPaperSource = value
        End Set
    End Property
    Private mPaperSource As String
    Public Property PaperSize() As String
        Get
            Return mPaperSize
        End Get
        Set(ByVal value As String)
            mPaperSize = value
        End Set
    End Property
    Private mPaperSize As String
    Public Function GetDisplayText() As String
        ' Only the printer name is shown; source and size appear only in GetValue.
        Return mPrinterName
    End Function
    Public Function GetValue() As String
        ' Fields are joined as they are, so a name containing "|" yields more than three parts.
        Return mPrinterName & "|" & mPaperSource & "|" & mPaperSize
    End Function
    Public Sub SetValue(ByVal Value As String)
        Dim sSplit() As String = Value.Split("|")
        ' Only text with exactly three parts is applied; "P1|Tray" leaves all three fields
        ' unchanged.
        If sSplit.GetLength(0) = 3 Then
            mPrinterName = sSplit(0)
            mPaperSource = sSplit(1)
            mPaperSize = sSplit(2)
        End If
    End Sub
End Class
End Namespace
