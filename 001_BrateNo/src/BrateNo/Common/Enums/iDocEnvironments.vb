Namespace BrateNo.Common.Enums
''' <summary>
''' Members carry explicit values, so stored or compared integers keep their meaning if the members
''' are reordered.
''' </summary>
Public Enum iDocEnvironments
    ''' <summary>
    ''' Test Environment
    ''' </summary>
    QA = 0
    ''' <summary>
    ''' Constant Integration Environment
    ''' </summary>
    CI = 1
    ''' <summary>
    ''' Production Environment
    ''' </summary>
    Prod = 2
    ''' <summary>
    ''' Sandbox Environment will only be used for development purposes and for automated tests
    ''' </summary>
    Sandbox = 3
    ''' <summary>
    ''' Automated Testing
    ''' </summary>
    Automated = 4
End Enum
End Namespace
