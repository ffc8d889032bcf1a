' Marks code to leave out of coverage figures; applies once per target and is not inherited.
Imports BrateNo.Common.Enums

Namespace BrateNo.Common.Core.Attributes
''' <summary>
''' used by the Code Coverage extension in VS
''' </summary>
<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Method Or AttributeTargets.Class Or AttributeTargets.Struct Or AttributeTargets.Constructor Or AttributeTargets.Event, AllowMultiple:=False, Inherited:=False)>
Public Class ExcludeFromCodeCoverageAttribute
    Inherits Attribute
    ''' <summary>
    ''' The reason is only a label at the usage site; the constructor does not store it.
    ''' </summary>
    <System.Runtime.TargetedPatchingOptOut("Performance critical to inline this type of method across NGen image boundaries")>
    Sub New(reason As ExcludeFromCodeCoverageReasons)
    End Sub
End Class
End Namespace
