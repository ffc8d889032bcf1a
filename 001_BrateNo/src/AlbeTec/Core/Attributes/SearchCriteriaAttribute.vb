' Marks a property, at most once, as a search criterion.
Namespace BrateNo.Common.Core.Attributes
<AttributeUsage(AttributeTargets.Property, AllowMultiple:=False)>
Public Class SearchCriteriaAttribute
    Inherits Attribute
End Class
End Namespace
