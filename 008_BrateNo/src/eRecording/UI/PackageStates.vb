' States a package can be in, with fixed integer values 0 to 2.
Namespace BrateNo.eRecording.UI

    Public Enum PackageStates As Integer
        [New] = 0
        Approved = 1
        Rejected = 2
    End Enum

End Namespace
