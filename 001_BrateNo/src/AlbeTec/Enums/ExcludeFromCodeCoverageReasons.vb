' Lists reasons for excluding code from coverage measurement, with values counted from 0 in
' declaration order.
Namespace AlbeTec.Enums

    Public Enum ExcludeFromCodeCoverageReasons
        EntityConstructor
        FlaggedForLaterTestingAaron
        FlaggedForLaterTestingJoe
        NoLogicToTest
        PassThroughMethod
        UnableToTestEntityAdd
        UnableToTestEntityDelete
        UnableToTestEntityUpdate
        UnableToTestRawSql

        ' VB-96
        UnableToMockIOOperations
        ''' <summary>
        ''' Adding members below this point leaves every earlier number unchanged, while inserting
        ''' above it shifts them.
        ''' </summary>
        UnableToTestPrivateMethod
        UnableToMockMigrationOperations
        UnableToMockRegistryOperations
        UnableToTestExceptionCondition
        UnableToTestComplexJoins
        UnableToTestParallelDatabaseAccess
        UnableToMockImageManipulation

    End Enum

End Namespace
