Imports Microsoft.Win32

''' <summary>
''' A fresh folder for one test, the picture database, photos, and the main form started as the
''' program starts it (in the test HOME's settings and registry).
''' </summary>
Friend Module TestPlace

    Public Const TRIAL_KEY As String = "Software\Classes\VirtualStore\MACHINE\SOFTWARE\Btrieve Technologies\Microkernel Workstation Engine"


    Public Function NewFolder() As String
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "MechRW.Tests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(strFolder)
        Return strFolder
    End Function

    ''' <summary>
    ''' The picture database made from the shipped schema with sqlite3, as README says, plus rows.
    ''' </summary>
    Public Function NewPictureDatabase(ByVal strFolder As String, ByVal ParamArray strRows() As String) As String
        Dim strDatabase As String = Path.Combine(strFolder, "MechRW.accdb")
        Dim strSchema As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MechRW.sql")
        RunSqlite(strDatabase, File.ReadAllText(strSchema) & String.Join(";" & vbLf, strRows) & ";")
        Return strDatabase
    End Function

    ''' <summary>
    ''' One query's rows as sqlite3 prints them, columns split by |.
    ''' </summary>
    Public Function QueryValue(ByVal strDatabase As String, ByVal strSql As String) As String
        Return RunSqlite(strDatabase, strSql & ";")
    End Function

    ''' <summary>
    ''' How many files this process holds open whose path begins with strFile (a database and its
    ''' journal files).
    ''' </summary>
    Public Function OpenHandles(ByVal strFile As String) As Integer
        Dim strOut As String = RunProgram("find", "/proc/" & Process.GetCurrentProcess.Id & "/fd -lname """ & strFile & "*""", String.Empty)
        Return If(strOut = String.Empty, 0, strOut.Split(CChar(vbLf)).Length)
    End Function

    Private Function RunSqlite(ByVal strDatabase As String, ByVal strInput As String) As String
        Return RunProgram("sqlite3", """" & strDatabase & """", strInput)
    End Function

    ''' <summary>
    ''' What the program prints, trimmed, for this input.
    ''' </summary>
    Private Function RunProgram(ByVal strProgram As String, ByVal strArguments As String, ByVal strInput As String) As String
        Dim psi As New ProcessStartInfo(strProgram, strArguments) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using objProgram As Process = Process.Start(psi)
            objProgram.StandardInput.Write(strInput)
            objProgram.StandardInput.Close()
            Dim strOut As String = objProgram.StandardOutput.ReadToEnd.Trim
            objProgram.WaitForExit()
            Return strOut
        End Using
    End Function

    ''' <summary>
    ''' Options saved with folders under strFolder (Mechanic mode when a company folder is given), a running trial, then the main
    ''' form made and shown as the program does, which lists the vehicles and the image pool.
    ''' </summary>
    Public Function StartMain(ByVal strFolder As String, ByVal strDatabase As String, Optional ByVal strMechanicCompany As String = "", Optional ByVal intTrialDaysAgo As Integer = 0) As frmMechRW
        ' As after the program's first start, which upgrades the settings once before they are set.
        Global.MechRW.My.Settings.UpgradeSettings = False
        Configuration.ResetToDefaults()
        Dim cfgOptions As New Configuration
        cfgOptions.ImageDirectory = Path.Combine(strFolder, "Images")
        cfgOptions.ImagePoolDirectory = Path.Combine(strFolder, "Pool")
        cfgOptions.DatabasePath = strDatabase
        cfgOptions.FirstTime = False
        cfgOptions.UseMechanic = strMechanicCompany <> String.Empty
        cfgOptions.MechanicCompanyDirectory = strMechanicCompany
        cfgOptions.Save()
        Directory.CreateDirectory(cfgOptions.ImagePoolDirectory)
        Global.MechRW.My.Settings.strCamera = Path.Combine(strFolder, "Camera")
        ClearTrial()
        Authorisation.SetLastRun()
        If intTrialDaysAgo > 0 Then StartTrial(intTrialDaysAgo)
        Dim frmMain As frmMechRW = Global.MechRW.My.MyProject.Forms.frmMechRW
        frmMain.Show()
        ' The start ends in Shown, which Mono may raise a little after Show returns.
        PumpEventsUntil(Function() frmMain.txtCamera.Text <> String.Empty)
        Return frmMain
    End Function

    ''' <summary>
    ''' As on a new machine: the tests' own settings file (in a folder named after this assembly)
    ''' is deleted and the settings reloaded, so none of them has been set.
    ''' </summary>
    Public Sub ForgetSettings()
        Dim strStore As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        For Each strCompany As String In Directory.GetDirectories(strStore)
            For Each strSettings As String In Directory.GetDirectories(strCompany, "MechRW.Tests_*")
                File.Delete(Path.Combine(strSettings, "user.config"))
            Next
        Next
        Global.MechRW.My.Settings.Reload()
    End Sub

    ''' <summary>
    ''' Runs the message loop until the condition holds, or ten seconds have gone.
    ''' </summary>
    Public Sub PumpEventsUntil(ByVal isDone As Func(Of Boolean))
        Dim dteGiveUp As Date = Date.Now.AddSeconds(10)
        Do
            Application.DoEvents()
        Loop Until isDone() OrElse Date.Now > dteGiveUp
    End Sub

    ''' <summary>
    ''' A small JPEG photo.
    ''' </summary>
    Public Function NewPhoto(ByVal strFolder As String, ByVal strName As String) As String
        Directory.CreateDirectory(strFolder)
        Dim strFile As String = Path.Combine(strFolder, strName)
        Using bmpPhoto As New Bitmap(64, 48)
            bmpPhoto.Save(strFile, Imaging.ImageFormat.Jpeg)
        End Using
        Return strFile
    End Function

    Public Sub ClearTrial()
        Registry.CurrentUser.DeleteSubKeyTree(TRIAL_KEY, False)
    End Sub

    ''' <summary>
    ''' A trial that started this many days ago, kept in the registry as the program keeps it.
    ''' </summary>
    Public Sub StartTrial(ByVal intDaysAgo As Integer)
        Dim intStartDay As Integer = CInt(Date.Today.AddDays(-intDaysAgo).Subtract(New Date(1, 1, 1)).TotalDays)
        Registry.SetValue("HKEY_CURRENT_USER\" & TRIAL_KEY, "ShellID", CInt(Authorisation.BamboozleNumber(intStartDay)))
    End Sub

End Module
