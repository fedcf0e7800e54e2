Partial Module Module_Main

    ' The download address the updater was started with, after its "Update:" prefix.
    Public CommandLine As String

End Module
