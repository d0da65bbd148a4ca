''' <summary>
''' Checks the program's start-up pieces: building the main form, the options dialog, the first-run
''' trial, the trial-extension password check and MKL/CVL string packing. Each modal window is
''' driven through Answering, which runs the showing action and hands each window that appears, in
''' turn, to the next handler; its returned list records what was seen. Tests reset settings or the
''' trial registry key first, so no earlier test's state carries over.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainFormIsMadeWithItsResources()
        Using frmMain As New frmMechRW
            Assert.NotNull(frmMain.Icon)
            Assert.NotNull(frmMain.btnEditRego.Image)
            Assert.Equal(3, frmMain.tabMechRW.TabPages.Count)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsKeepEachSettingUnderItsOwnName()
        Dim strFolder As String = NewFolder()
        Dim strDatabase As String = Path.Combine(strFolder, "MechRW.accdb")
        ' An existing, empty database file means OK gets no missing-database question, so the
        ' dialog closes with OK.
        File.WriteAllText(strDatabase, String.Empty)
        ' Default settings first, so the saved values can only come from this dialog.
        Configuration.ResetToDefaults()

        Dim lstSeen = Answering(
            Sub() Assert.Equal(DialogResult.OK, New frmConfiguration().ShowDialog()),
            Sub(f)
                Dim frmOptions = DirectCast(f, frmConfiguration)
                frmOptions.txtImageDirectory.Text = Path.Combine(strFolder, "Images")
                frmOptions.txtImagePoolDirectory.Text = Path.Combine(strFolder, "Images", "Pool")
                frmOptions.txtDatabasePath.Text = strDatabase
                frmOptions.chkRemoveFromCamera.Checked = True
                frmOptions.chkThumbnailsOnly.Checked = False
                frmOptions.nudImageSize.Value = 150
                frmOptions.OK_Button.PerformClick()
            End Sub)

        Dim cfgSaved As New Configuration
        Assert.True(cfgSaved.RemoveFromCamera)
        Assert.False(cfgSaved.ThumbnailsOnly)
        Assert.Equal(150, cfgSaved.ImageSize)
        Assert.Equal(strDatabase, cfgSaved.DatabasePath)
        Assert.True(Directory.Exists(Path.Combine(strFolder, "Images", "Pool")))
    End Sub

    <Fact>
    Public Sub OptionsRefuseAnEmptyPathAndAskAboutAMissingDatabase()
        Dim strFolder As String = NewFolder()
        Configuration.ResetToDefaults()
        Dim frmOptions As New frmConfiguration

        Dim lstSeen = Answering(
            Sub() frmOptions.ShowDialog(),
            Sub(f)
                frmOptions.txtImageDirectory.Text = String.Empty
                frmOptions.OK_Button.PerformClick()
            End Sub,
            Press(DialogResult.OK),
            Sub(f)
                frmOptions.txtImageDirectory.Text = Path.Combine(strFolder, "Images")
                frmOptions.txtImagePoolDirectory.Text = Path.Combine(strFolder, "Pool")
                frmOptions.txtDatabasePath.Text = Path.Combine(strFolder, "none.accdb")
                frmOptions.OK_Button.PerformClick()
            End Sub,
            Press(DialogResult.No),
            Press(DialogResult.Cancel))

        ' Empty image path gives an error, answered OK, then back to the options. The missing
        ' database raises a question, answered No, then back again, and Cancel closes.
        Assert.Equal({"Configuration", "Configuration Error", "Configuration", "Configuration Error", "Configuration"}, lstSeen)
        ' Cancel must leave no folder created and no setting saved.
        Assert.False(Directory.Exists(Path.Combine(strFolder, "Images")))
        Assert.Equal(String.Empty, New Configuration().ImageDirectory)
    End Sub

    <Fact>
    Public Sub FirstStartBeginsAThirtyDayTrial()
        ' Deleting the trial key makes this look like a first start.
        ClearTrial()
        Dim objAuthorisation As New Authorisation(False, String.Empty, False)
        Assert.Equal(Authorisation.AuthorityCodes.AUTHORISED, objAuthorisation.AuthorityCheck)
        ' Only the date part is compared, so the time of day cannot fail the test.
        Assert.Equal(Date.Today.AddDays(30), objAuthorisation.GetTrialEndDate.Date)
    End Sub

    <Fact>
    Public Sub ExtendTrialRefusesWrongPasswords()
        Assert.Equal("Invalid Length", PasswordAuthentication.ValidatePassword("12345"))
        Assert.Equal("Invalid Character", PasswordAuthentication.ValidatePassword("2026A1"))
        ' Adding 10 to a day of 1 to 31 gives 11 to 41, never today. On the 25th, (25 + 10) Mod
        ' 100 = 35, so "202635".
        Dim strWrongDay As String = "2026" & Format((Date.Today.Day + 10) Mod 100, "00")
        Assert.Equal("Invalid Date", PasswordAuthentication.ValidatePassword(strWrongDay))
    End Sub

    <Fact>
    Public Sub MklAndCvlRoundTripThroughRtlMoveMemory()
        Dim strBytes As String = MKL(&H1020304)
        ' The low byte comes first: &H1020304 packs as characters 4, 3, 2, 1.
        Assert.Equal({4, 3, 2, 1}, strBytes.Select(Function(c) AscW(c)).ToArray)
        Assert.Equal(&H1020304L, CVL(strBytes))
        ' A three-character string is too short and gives Long.MinValue.
        Assert.Equal(Long.MinValue, CVL("abc"))
    End Sub

End Class
