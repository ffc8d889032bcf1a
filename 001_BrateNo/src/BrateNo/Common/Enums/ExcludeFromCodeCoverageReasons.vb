Namespace BrateNo.Common.Enums
    ''' <summary>
    ''' Values count from 0 by position. The member name is the recorded reason, so renaming one
    ''' changes every place that uses it.
    ''' </summary>
    Public Enum ExcludeFromCodeCoverageReasons
        EntityConstructor 'for testing use only
        FlaggedForLaterTestingAaron
        FlaggedForLaterTestingJoe
        NoLogicToTest
        PassThroughMethod
        UnableToTestEntityAdd
        UnableToTestEntityDelete
        UnableToTestEntityUpdate
        UnableToTestRawSql
        UnableToMockIOOperations
        UnableToTestPrivateMethod
        UnableToMockMigrationOperations
        UnableToMockRegistryOperations
        UnableToTestExceptionCondition
        UnableToTestComplexJoins
        UnableToTestParallelDatabaseAccess
        UnableToMockImageManipulation
    End Enum
End Namespace
