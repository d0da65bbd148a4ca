''' <summary>
''' Drives the authorisation screen and the Authorisation class through their form controls and
''' public members. The screen is shown modally under Answering, whose timer fills in the entry
''' boxes, clicks Authorise and answers any message box that follows; each test then checks the
''' dialog captions seen or the code returned. This machine's identity comes from Drive.SerialNumber
''' and Win32Bios.ReleaseDate, which read /etc/machine-id and the DMI BIOS date. Tests whose result
''' depends on trial state call ClearTrial or StartTrial before anything else.
''' </summary>
Public Class AuthorisationTests

    ''' <summary>
    ''' Path of NUMBERS.MCH beside the running executable; a refused authorisation must leave no
    ''' file here.
    ''' </summary>
    Private Shared ReadOnly strNumbersBesideProgram As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "NUMBERS.MCH")

    ''' <summary>
    ''' Builds an Answering answer for frmAuthorisation: it fills txtNumber2 to txtNumber6 from the
    ''' first five arguments, in order, then clicks Authorise. Fewer than five arguments throw
    ''' inside the answer, and Answering turns that into a cancelled dialog and a failed test.
    ''' </summary>
    Private Shared Function TypeNumbers(ByVal ParamArray strNumbers() As String) As Action(Of Form)
        Return Sub(f)
                   Dim frmAuthorise = DirectCast(f, frmAuthorisation)
                   Dim txtBoxes = {frmAuthorise.txtNumber2, frmAuthorise.txtNumber3, frmAuthorise.txtNumber4, frmAuthorise.txtNumber5, frmAuthorise.txtNumber6}
                   For intBox As Integer = 0 To 4
                       txtBoxes(intBox).Text = strNumbers(intBox)
                   Next
                   frmAuthorise.btnAuthorise.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub AuthorisationScreenShowsThisMachinesCodeAndTheTrialExpiry()
        ClearTrial()
        Dim frmAuthorise As New frmAuthorisation(False, String.Empty, False)
        Answering(Sub() frmAuthorise.ShowDialog(),
            Sub(f)
                ' txtNumber1 shows this machine's code: exactly ten digits, and not all zeros.
                Assert.Matches("^[0-9]{10}$", frmAuthorise.txtNumber1.Text)
                Assert.NotEqual("0000000000", frmAuthorise.txtNumber1.Text)
                Dim strHashes As String = String.Concat(frmAuthorise.lblCharacter1.Text, frmAuthorise.lblCharacter2.Text, frmAuthorise.lblCharacter3.Text,
                                                        frmAuthorise.lblCharacter4.Text, frmAuthorise.lblCharacter5.Text, frmAuthorise.lblCharacter6.Text)
                ' The six character labels, read together, hold six capital letters.
                Assert.Matches("^[A-Z]{6}$", strHashes)
                Assert.Equal("Trial Expiry Date:", frmAuthorise.lblExpiryText.Text)
                ' A trial that was just cleared expires thirty days from today. Only the date part
                ' is compared, so any time shown in the label does not matter.
                Assert.Equal(Date.Today.AddDays(30), CDate(frmAuthorise.lblExpiryDate.Text).Date)
                ' Cancelling closes the dialog, so ShowDialog returns and Answering can finish.
                f.DialogResult = DialogResult.Cancel
            End Sub)
    End Sub

    ''' <summary>
    ''' Three bad second numbers: one three digits long, ten zeros, and a ten-digit value whose
    ''' check fails.
    ''' </summary>
    <Theory>
    <InlineData("123")>
    <InlineData("0000000000")>
    <InlineData("0000000001")>
    Public Sub AuthoriseRefusesAWrongLengthAZeroAndAWrongCheckAndWritesNoFile(ByVal strSecondNumber As String)
        ClearTrial()
        Dim frmAuthorise As New frmAuthorisation(False, String.Empty, False)
        ' The first answer types the numbers and clicks Authorise; the second presses OK on the
        ' error box.
        Dim lstSeen = Answering(Sub() frmAuthorise.ShowDialog(),
            TypeNumbers(strSecondNumber, "0000000001", "0000000001", "0000000001", "0000000001"), Press(DialogResult.OK))
        ' Exactly two captions means the Authorisation dialog did not come back to the top after
        ' the error box, because Answering would have recorded it a second time.
        Assert.Equal({"Authorisation", "Error"}, lstSeen)
        Assert.False(File.Exists(strNumbersBesideProgram))
    End Sub

    ''' <summary>
    ''' A NUMBERS.MCH written for another machine gives INVALID_TERMINAL.
    ''' </summary>
    <Fact>
    Public Sub NumbersForAnotherMachineGiveInvalidTerminal()
        Dim strMechanicApp As String = NewFolder()
        ' BinaryWriter writes each Integer as four little-endian bytes, so the file is 18 × 4 = 72
        ' bytes, all zero except 12345 at offset 4.
        Using bwNumbers As New BinaryWriter(File.Create(Path.Combine(strMechanicApp, "NUMBERS.MCH")))
            For intNumber As Integer = 0 To 17
                bwNumbers.Write(If(intNumber = 1, 12345, 0))
            Next
        End Using
        Dim objAuthorisation As New Authorisation(True, strMechanicApp, False)
        Assert.Equal(Authorisation.AuthorityCodes.INVALID_TERMINAL, objAuthorisation.AuthorityCheck)
    End Sub

    ''' <summary>
    ''' Trial age in days against the expected result: day 16 is still AUTHORISED, day 17 is in the
    ''' warning period, and day 31 is past the end.
    ''' </summary>
    <Theory>
    <InlineData(16, Authorisation.TrialAuthorityCodes.AUTHORISED)>
    <InlineData(17, Authorisation.TrialAuthorityCodes.IN_WARNING_PERIOD)>
    <InlineData(31, Authorisation.TrialAuthorityCodes.NOT_AUTHORISED)>
    Public Sub TrialWarnsAfterSixteenDaysAndEndsAfterThirty(ByVal intDaysAgo As Integer, ByVal intExpected As Authorisation.TrialAuthorityCodes)
        StartTrial(intDaysAgo)
        Assert.Equal(intExpected, New Authorisation(False, String.Empty, False).CheckTrialPeriod)
    End Sub

    ''' <summary>
    ''' The Browse button's folder chooser is a shell script named zenity that the test puts first
    ''' on PATH. It prints the camera folder as though a user had picked it.
    ''' </summary>
    <Fact>
    Public Sub CameraBrowsePicksAFolderThatRefreshLists()
        Dim strFolder As String = NewFolder()
        Dim strCamera As String = Path.Combine(strFolder, "DCIM")
        NewPhoto(strCamera, "IMG1.JPG")
        ' The folder chooser, answered as a user would: it prints the chosen folder.
        Dim strChooser As String = Path.Combine(strFolder, "zenity")
        ' vbLf, not vbCrLf, because a carriage return would become part of the echoed path. The
        ' single quotes keep any spaces in the folder path intact.
        File.WriteAllText(strChooser, "#!/bin/sh" & vbLf & "echo '" & strCamera & "'" & vbLf)
        ' Without the execute bit the script cannot be run by name; WaitForExit makes sure the
        ' mode is set before the click.
        Process.Start("chmod", "+x """ & strChooser & """").WaitForExit()
        Dim strPath As String = Environment.GetEnvironmentVariable("PATH")
        ' The test folder goes in front so this zenity is found before any installed one. The
        ' Finally block restores PATH even when an assertion fails.
        Environment.SetEnvironmentVariable("PATH", strFolder & ":" & strPath)
        Dim frmMain = StartMain(strFolder, NewPictureDatabase(strFolder))
        Try
            frmMain.tabMechRW.SelectedTab = frmMain.tpgCamera
            frmMain.btnCamera.PerformClick()
            Assert.Equal(strCamera, frmMain.txtCamera.Text)
            ' The chosen folder is also saved in My.Settings.strCamera.
            Assert.Equal(strCamera, Global.MechRW.My.Settings.strCamera)
            frmMain.btnCameraRefresh.PerformClick()
            ' Refresh counts the one photo in the chosen folder into the tab caption.
            Assert.Equal("Camera (1)", frmMain.tpgCamera.Text)
        Finally
            Environment.SetEnvironmentVariable("PATH", strPath)
            frmMain.Close()
        End Try
    End Sub

End Class
