''' <summary>
''' A licensing dialog that shows six ten-digit numbers taken from an Authorisation object, lets the
''' user overtype boxes 2 to 6 one digit at a time, and accepts them only when the sixth number
''' matches a check value derived from the first five. Load fills the boxes, the hash labels and the
''' expiry date. The authorise button validates the boxes, recomputes the check and hands the
''' numbers to WriteNumbers. Key handlers keep each box at ten characters by keeping a one-character
''' selection that the next digit replaces. The trial can also be extended by a password.
''' </summary>
Public Class frmAuthorisation

    Private boolUsingMechanic As Boolean = False
    Private strMechanicAppDirectory As String = String.Empty
    Private boolRunAsVM As Boolean = False

    ''' <summary>
    ''' Created in Load and used by the extend-trial button; the authorise click replaces it with a
    ''' new instance built from the same constructor options.
    ''' </summary>
    Private objAuth As Authorisation

    Public Sub New(ByVal boolMech As Boolean, ByVal strMechDir As String, ByVal boolvm As Boolean)

        ' The options are stored before InitializeComponent so they are ready when Load builds the
        ' Authorisation object; in mechanic mode the authorise button is hidden.
        boolUsingMechanic = boolMech
        strMechanicAppDirectory = strMechDir
        boolRunAsVM = boolvm

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        btnAuthorise.Visible = Not boolUsingMechanic

    End Sub

    ''' <summary>
    ''' Returns 0 on any failure, and OK_Button_Click relies on that as its stop signal, so a
    ''' genuine value of zero can never be accepted.
    ''' </summary>
    Private Function TestNumberEntry(ByVal textBox As TextBox) As Integer
        'check the number entry
        Dim lngValue As Long
        Dim intValue As Integer
        Dim boolError As Boolean

        ' Exactly ten characters are required, which is why Load pads the first number to ten
        ' digits.
        boolError = textBox.Text.Length <> 10

        lngValue = 0
        If Not boolError Then
            boolError = Not Long.TryParse(textBox.Text, lngValue)
        End If

        If Not boolError Then
            ' Because the text is ten characters long, this string comparison orders plain digit
            ' strings the same way as their numeric values. A value above Int32.MaxValue is read
            ' as unsigned 32-bit and gets the sign bit set: "3000000000" gives 3000000000 -
            ' 2147483648 = 852516352, and Or MinValue turns it into -1294967296.
            If textBox.Text > "2147483647" Then
                intValue = CInt(Val(textBox.Text) - 2147483648.0)
                intValue = intValue Or Int32.MinValue
            Else
                boolError = Not Integer.TryParse(textBox.Text, intValue)
            End If
        End If

        If Not boolError Then boolError = intValue = 0

        If boolError Or intValue = 0 Then
            MessageBox.Show("Invalid value entered.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            FocusTextBox(textBox)
            Return 0
        End If

        Return intValue

    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuthorise.Click

        ' Slots 0 to 4 hold the data numbers and slot 5 holds the check number typed in box 6.
        Dim lngNumbers(5) As Long
        Dim lngCheck As Integer

        objAuth = New Authorisation(boolUsingMechanic, strMechanicAppDirectory, boolRunAsVM)

        'test for numeric characters
        lngNumbers(0) = TestNumberEntry(txtNumber1)
        If lngNumbers(0) = 0 Then Exit Sub

        lngNumbers(1) = TestNumberEntry(txtNumber2)
        If lngNumbers(1) = 0 Then Exit Sub

        lngNumbers(2) = TestNumberEntry(txtNumber3)
        If lngNumbers(2) = 0 Then Exit Sub

        lngNumbers(3) = TestNumberEntry(txtNumber4)
        If lngNumbers(3) = 0 Then Exit Sub

        lngNumbers(4) = TestNumberEntry(txtNumber5)
        If lngNumbers(4) = 0 Then Exit Sub

        lngNumbers(5) = TestNumberEntry(txtNumber6)
        If lngNumbers(5) = 0 Then Exit Sub

        ' calculate the check value
        lngCheck = CInt(Authorisation.BamboozleNumber(GenerateCheckValue(lngNumbers)))
        ' The sixth box must equal BamboozleNumber applied to the checksum of the first five;
        ' otherwise focus returns to box 6 with its first digit selected.
        If lngNumbers(5) <> lngCheck Then
            MessageBox.Show("Invalid value entered.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            FocusTextBox(txtNumber6)
            Exit Sub
        End If

        'write the valid entries to the registry
        objAuth.WriteNumbers(lngNumbers)

        ' The dialog closes with OK only after WriteNumbers has been called.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Function GenerateCheckValue(ByVal intNumbers() As Long) As Integer
        'do some checksum type nonsense here...

        Dim lngCheckValue As Long
        Dim i As Integer

        lngCheckValue = 0
        ' Each of the five numbers is scrambled by BamboozleNumber, then XORed in twice: once
        ' whole and once integer-divided by (i + 2) * 2 - 1. That divisor gives 3, 5, 7, 9 and 11
        ' for i = 0 to 4, so a scrambled value of 30 in slot 0 contributes 30 Xor 10.
        For i = 0 To 4
            lngCheckValue = lngCheckValue Xor Authorisation.BamboozleNumber(CInt(intNumbers(i)))
            lngCheckValue = lngCheckValue Xor (Authorisation.BamboozleNumber(CInt(intNumbers(i))) \ ((i + 2) * 2 - 1))
        Next

        Return CInt(lngCheckValue)

    End Function

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmAuthorisation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dteNumberDate As Date
        Dim dteCurrentTrialEndDate As Date

        objAuth = New Authorisation(boolUsingMechanic, strMechanicAppDirectory, boolRunAsVM)

        'decode the numbers
        If objAuth.GetBamboozledNumber(1) = 0 Then
            ' The first number is formatted to ten digits so that it passes the length test in
            ' TestNumberEntry.
            txtNumber1.Text = Format(objAuth.GetEncodedFirstLine, "0000000000")
        Else
            txtNumber1.Text = Format(objAuth.GetEncodedFirstLine, "0000000000")
        End If
        txtNumber2.Text = objAuth.GetBamboozledNumberAsString(2)
        txtNumber3.Text = objAuth.GetBamboozledNumberAsString(3)
        txtNumber4.Text = objAuth.GetBamboozledNumberAsString(4)
        txtNumber5.Text = objAuth.GetBamboozledNumberAsString(5)
        txtNumber6.Text = objAuth.GetBamboozledNumberAsString(6)

        ' Each label shows the GetHash character for its box's full text; KeyUp refreshes labels 2
        ' to 6 after edits.
        lblCharacter1.Text = Authorisation.GetHash(txtNumber1.Text)
        lblCharacter2.Text = Authorisation.GetHash(txtNumber2.Text)
        lblCharacter3.Text = Authorisation.GetHash(txtNumber3.Text)
        lblCharacter4.Text = Authorisation.GetHash(txtNumber4.Text)
        lblCharacter5.Text = Authorisation.GetHash(txtNumber5.Text)
        lblCharacter6.Text = Authorisation.GetHash(txtNumber6.Text)

        dteNumberDate = objAuth.GetNumberAsDate(4)

        dteCurrentTrialEndDate = objAuth.GetTrialEndDate()

        ' A trial that is still running replaces the slot-4 date with the trial end date. Once the
        ' trial has lapsed, the extend button is hidden and the slot-4 date is shown.
        If dteCurrentTrialEndDate >= Today Then
            lblExpiryText.Text = "Trial Expiry Date:"
            dteNumberDate = dteCurrentTrialEndDate
        Else
            btnExtendTrial.Visible = False
            If boolUsingMechanic Then lblExpiryText.Text = "Mechanic Expiry Date:"
        End If

        ' Date.MinValue.AddDays(1) is treated as the marker for a date that could not be read.
        If dteNumberDate <> Date.MinValue.AddDays(1) Then
            lblExpiryDate.Text = CStr(dteNumberDate)
        Else
            lblExpiryDate.Text = "Invalid Date"
        End If

    End Sub

    Private Sub frmAuthorisation_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Typing starts in box 2, since boxes 2 to 6 are the only ones wired to the key handlers.
        FocusTextBox(txtNumber2)
    End Sub

    Private Sub FocusTextBox(ByVal textBox As System.Windows.Forms.TextBox)
        ' Selecting the first character means the next digit typed replaces it rather than
        ' lengthening the text.
        textBox.SelectionLength = 1
        textBox.SelectionStart = 0
        textBox.Focus()
    End Sub

    Private Sub txtNumber2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumber2.KeyPress, txtNumber3.KeyPress, txtNumber4.KeyPress, txtNumber5.KeyPress, txtNumber6.KeyPress
        ' Every non-digit is swallowed, Backspace included, so the text length cannot change
        ' through typing.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub txtNumber1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNumber2.KeyUp, txtNumber3.KeyUp, txtNumber4.KeyUp, txtNumber5.KeyUp, txtNumber6.KeyUp

        Dim textBox As Windows.Forms.TextBox
        Dim chrHash As Char

        ' 48 to 57 are the digit keys, and 37 and 39 are the Left and Right arrows.
        If (e.KeyValue >= 48 And e.KeyValue <= 57) Or e.KeyValue = 37 Or e.KeyValue = 39 Then
            'raise the digit over the text box
            textBox = DirectCast(sender, Windows.Forms.TextBox)

            'get the hash character
            chrHash = Authorisation.GetHash(textBox.Text)

            If textBox Is txtNumber2 Then
                lblCharacter2.Text = chrHash
            ElseIf textBox Is txtNumber3 Then
                lblCharacter3.Text = chrHash
            ElseIf textBox Is txtNumber4 Then
                lblCharacter4.Text = chrHash
            ElseIf textBox Is txtNumber5 Then
                lblCharacter5.Text = chrHash
            ElseIf textBox Is txtNumber6 Then
                lblCharacter6.Text = chrHash
            End If

            ' After an arrow key the caret is stepped back one place, never below zero, and one
            ' character is reselected so the overtype selection follows the caret. After a digit
            ' the caret already sits past the replaced character, so the next one is selected.
            If e.KeyValue = 37 Or e.KeyValue = 39 Then
                If textBox.SelectionStart > 0 Then
                    textBox.SelectionStart -= 1
                End If
            End If
            textBox.SelectionLength = 1
        End If

    End Sub

    Private Sub txtNumber2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNumber2.KeyDown, txtNumber3.KeyDown, txtNumber4.KeyDown, txtNumber5.KeyDown, txtNumber6.KeyDown
        ' Enter (13) moves focus on through boxes 2 to 6; box 6 has no next box.
        If e.KeyValue = 13 Then
            If txtNumber2.Focused Then
                txtNumber3.Focus()
            ElseIf txtNumber3.Focused Then
                txtNumber4.Focus()
            ElseIf txtNumber4.Focused Then
                txtNumber5.Focus()
            ElseIf txtNumber5.Focused Then
                txtNumber6.Focus()
            End If
        End If
        ' Keys other than digits and arrows, such as Delete, are marked handled so the
        ' ten-character text stays intact.
        e.Handled = Not ((e.KeyValue >= 48 And e.KeyValue <= 57) Or e.KeyValue = 37 Or e.KeyValue = 39)

    End Sub

    Private Sub txtNumber1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumber1.Enter, txtNumber2.Enter, txtNumber3.Enter, txtNumber4.Enter, txtNumber5.Enter, txtNumber6.Enter
        Dim textBox As Windows.Forms.TextBox

        textBox = DirectCast(sender, Windows.Forms.TextBox)
        ' Entering any box selects one character so that typing overwrites.
        textBox.SelectionLength = 1
    End Sub

    Private Sub btnExtendTrial_Click(sender As System.Object, e As System.EventArgs) Handles btnExtendTrial.Click
        Dim frmPrompt As frmTextPrompt
        Dim objPassword As PasswordAuthentication
        Dim strPassword As String

        frmPrompt = New frmTextPrompt
        frmPrompt.SetForm("Enter password", "Please enter the password provided by Fabrikam Support.")
        If frmPrompt.ShowDialog() = Windows.Forms.DialogResult.OK Then
            objPassword = New PasswordAuthentication
            strPassword = PasswordAuthentication.ValidatePassword(frmPrompt.GetText)

            ' ValidatePassword returns an empty string on success; otherwise the text it returns
            ' is shown inside the warning.
            If strPassword <> String.Empty Then
                MessageBox.Show("The password is invalid (" & strPassword & ")", "Password Authentication", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            Else
                ' This uses the objAuth created in Load, and the label is refreshed with the new
                ' trial end date.
                objAuth.SetTrialDate()
                lblExpiryDate.Text = CStr(objAuth.GetTrialEndDate.Date)
            End If
        End If
    End Sub

End Class
