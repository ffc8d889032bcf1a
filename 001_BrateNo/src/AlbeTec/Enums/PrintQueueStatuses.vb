Namespace AlbeTec.Enums
''' <summary>
''' Print queue statuses.
''' </summary>
''' <remarks></remarks>
Public Enum PrintQueueStatuses
    ''' <summary>
    ''' The values are explicit, from 1 to 3. A default of 0 matches no status.
    ''' </summary>
    Open = 1
    Submitted = 2
	Completed = 3
End Enum
End Namespace
