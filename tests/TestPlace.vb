Imports Microsoft.Win32

''' <summary>
''' A fresh folder for one test, and a fresh trial in the (test HOME's) registry.
''' </summary>
Friend Module TestPlace

    Public Const TRIAL_KEY As String = "Software\Classes\VirtualStore\MACHINE\SOFTWARE\Btrieve Technologies\Microkernel Workstation Engine"

    Public Function NewFolder() As String
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "MechRW.Tests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(strFolder)
        Return strFolder
    End Function

    Public Sub ClearTrial()
        Registry.CurrentUser.DeleteSubKeyTree(TRIAL_KEY, False)
    End Sub

End Module
