' Sync actions numbered 0 to 3; None, the default, is captioned "No Record".
Imports System.ComponentModel

Namespace AlbeTec.Enums
Public Enum SyncActions
    <Description("No Record")> None
    <Description("Insert")> Insert
    <Description("Update")> Update
    <Description("Delete")> Delete
End Enum
End Namespace
