''' <summary>
''' Asks the user for one piece of text, either typed or chosen from a dropdown. The caller sets the
''' title and description with SetForm, may call SetForDropdown before showing to swap the text box
''' for a filled combo box, and after OK reads the answer with GetText.
''' </summary>
Public Class frmTextPrompt

    ''' <summary>
    ''' Chooses which control GetText reads; only SetForDropdown clears it.
    ''' </summary>
    Dim boolTextOnly As Boolean = True

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Public Sub SetForm(ByVal strTitle As String, ByVal strDescription As String)
        Me.Text = strTitle
        lbltextPrompt.Text = strDescription
    End Sub

    Public Function GetText() As String
        If boolTextOnly = True Then
            Return txtText.Text
        Else
            Return cboTextPrompt.Text
        End If
    End Function

    Private Sub frmTextPrompt_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtText.Focus()
    End Sub

    Public Sub SetForDropdown(ByVal strList As List(Of String))
        txtText.Visible = False
        boolTextOnly = False
        cboTextPrompt.Visible = True
        ' Moves the combo box into the hidden text box's place.
        cboTextPrompt.Top = txtText.Top
        cboTextPrompt.Items.AddRange(strList.ToArray)
    End Sub
End Class
