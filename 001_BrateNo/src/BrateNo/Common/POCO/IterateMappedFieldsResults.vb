Namespace BrateNo.Common.POCO
    ''' <summary>
    ''' Represents the results of iterating a row of mapped data.
    ''' 
    ''' For reuse between Data Integration, web API, etc.
    ''' </summary>
    Public Class IterateMappedFieldsResults

        ''' <summary>
        ''' True if a grantor should be added.
        ''' </summary>
        Public Property ShouldAddGrantor As Boolean = False
        ''' <summary>
        ''' All add flags start False, so a row adds nothing unless the iteration sets the matching
        ''' flag.
        ''' </summary>
        Public Property ShouldAddGrantee As Boolean = False
        Public Property ShouldAddLegal As Boolean = False
        Public Property ShouldAddAssessorNumber As Boolean = False
        Public Property ShouldAddRelated As Boolean = False
        Public Property ShouldAddGrantorAddress As Boolean = False
        Public Property ShouldAddGranteeAddress As Boolean = False
        ''' <summary>
        ''' Tells us if we should update information from the data file
        ''' to the document.
        ''' </summary>
        ''' <remarks>When updating, this value will be false.</remarks>
        Public Property ShouldUpdateDocument As Boolean = True
        ''' <summary>
        ''' These have no initializer but still default to False, like the other add flags.
        ''' </summary>
        Public Property ShouldAddBirth As Boolean
        Public Property ShouldAddDeath As Boolean
        Public Property ShouldAddPT55 As Boolean
    End Class
End Namespace
