' Compares each picture record stored in the database for one RWC code against its file on disk
' and shows the results as a grid in a modal dialog. PerformRWCIntegrityCheck gets the records
' from GetPictureRecords. It then checks whether each file exists, whether its last-write time
' matches, and whether the ID stored in an image property matches, and writes one grid row per
' record. The dialog opens only after every row is filled, and it never opens when no records come
' back.
Imports System.Data.OleDb

Public Class frmIntegrityCheck
    ''' <summary>
    ''' One database row plus its three check results. Because this is a structure, the loop
    ''' variable is a copy that is filled in and written to the grid, and the list entries stay
    ''' unchanged.
    ''' </summary>
    Structure IntegrityCheck
        Dim PicID As Integer
        Dim FileName As String
        Dim FileTimeStamp As DateTime
        Dim DoesFileExist As Boolean
        Dim DoesTimeStampMatch As Boolean
        Dim DoesPicIDMatch As Boolean
    End Structure


    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub PerformRWCIntegrityCheck(ByVal strRWC As String, ByVal strConnection As String)

        Me.Text = Me.Text.Replace("[RWC]", strRWC)

        Dim listIntegrityCheck As List(Of IntegrityCheck) = GetPictureRecords(strRWC, strConnection)

        'Exit if no records
        If listIntegrityCheck.Count = 0 Then
            ' GetPictureRecords has already told the user that no pictures exist, so the method
            ' returns without showing the dialog.
            Exit Sub
        End If

        Dim rowIndex As Integer
        Dim ic As IntegrityCheck
        Dim bmImage As Bitmap
        Dim filSupposedImage As IO.FileInfo
        Dim proImageID As System.Drawing.Imaging.PropertyItem
        Dim lngStoredTime, lngFileTime As Long
        Dim picIDFromFile As Integer


        For Each ic In listIntegrityCheck
            ic.DoesFileExist = IO.File.Exists(ic.FileName)

            If ic.DoesFileExist Then
                filSupposedImage = My.Computer.FileSystem.GetFileInfo(ic.FileName)
                ' Dividing ticks (100 ns each) by 1,000,000,000 compares times in 100-second
                ' units, rounded to whole numbers. For example, two times 40 seconds apart that
                ' fall in the same unit still match.
                lngStoredTime = ic.FileTimeStamp.Ticks / 1000000000
                lngFileTime = filSupposedImage.LastWriteTime.Ticks / 1000000000
                ic.DoesTimeStampMatch = lngStoredTime = lngFileTime

                bmImage = New Bitmap(ic.FileName)
                Try
                    ' A file without property 16112 (an untagged or replaced photo) makes
                    ' GetPropertyItem throw, and fails the ID check.
                    proImageID = bmImage.GetPropertyItem(OVERNET_PROPERTY_ID)

                    ' The first four bytes of the property value are read as a 32-bit integer in
                    ' machine byte order.
                    picIDFromFile = BitConverter.ToInt32(proImageID.Value, 0)

                    ic.DoesPicIDMatch = picIDFromFile = ic.PicID
                Catch exNoID As Exception
                    ic.DoesPicIDMatch = False
                Finally
                    ' The bitmap is released in Finally so the file is unlocked whether or not the
                    ' property is found.
                    bmImage.Dispose()
                End Try
            Else
                ' A missing file fails all three checks.
                ic.DoesTimeStampMatch = False
                ic.DoesPicIDMatch = False
            End If

            rowIndex = Me.gridIntegrityCheck.Rows.Add()
            Me.gridIntegrityCheck.Rows(rowIndex).Cells(0).Value = ic.PicID
            Me.gridIntegrityCheck.Rows(rowIndex).Cells(1).Value = ic.FileName
            Me.gridIntegrityCheck.Rows(rowIndex).Cells(2).Value = ic.FileTimeStamp
            ' An empty cell means the check passed, and "X" marks a failure.
            Me.gridIntegrityCheck.Rows(rowIndex).Cells(3).Value = IIf(ic.DoesFileExist, String.Empty, "X")
            Me.gridIntegrityCheck.Rows(rowIndex).Cells(4).Value = IIf(ic.DoesTimeStampMatch, String.Empty, "X")
            Me.gridIntegrityCheck.Rows(rowIndex).Cells(5).Value = IIf(ic.DoesPicIDMatch, String.Empty, "X")

            ' Any failure turns the ID cell red, along with each failing check's cell.
            If Not (ic.DoesFileExist And ic.DoesTimeStampMatch And ic.DoesPicIDMatch) Then
                Me.gridIntegrityCheck.Rows(rowIndex).Cells(0).Style.BackColor = Color.Red

                If Not ic.DoesFileExist Then
                    Me.gridIntegrityCheck.Rows(rowIndex).Cells(3).Style.BackColor = Color.Red
                End If

                If Not ic.DoesTimeStampMatch Then
                    Me.gridIntegrityCheck.Rows(rowIndex).Cells(4).Style.BackColor = Color.Red
                End If

                If Not ic.DoesPicIDMatch Then
                    Me.gridIntegrityCheck.Rows(rowIndex).Cells(5).Style.BackColor = Color.Red
                End If
            End If


        Next

        ' The call blocks until the user closes the dialog.
        Me.ShowDialog()

    End Sub


    Private Function GetPictureRecords(ByVal strRWC As String, ByVal strConnection As String) As List(Of IntegrityCheck)
        Dim listIntegrityCheck As New List(Of IntegrityCheck)

        Dim cnAccess As New OleDbConnection
        cnAccess.ConnectionString = strConnection
        cnAccess.Open()
        ' OleDb binds the "?" placeholder by position, so the parameter name is only a label.
        Dim cmd As New OleDbCommand("SELECT * FROM PICTURE WHERE RWCCODE = ?", cnAccess)
        cmd.Parameters.AddWithValue("@RWCCODE", strRWC)
        Dim reader As OleDbDataReader = cmd.ExecuteReader()

        If reader.HasRows Then
            Dim ic As IntegrityCheck

            While reader.Read()
                ic = New IntegrityCheck()

                ic.PicID = reader("PictureID")
                ic.FileName = reader("FileName")
                ic.FileTimeStamp = reader("FileTimeStamp")

                listIntegrityCheck.Add(ic)
            End While
        Else
            ' An empty list is returned after this message, which makes the caller exit.
            MessageBox.Show("RWC " & strRWC & " has no pictures assigned to it. No check performed.", "Check RWC", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        reader.Close()
        cnAccess.Close()

        Return listIntegrityCheck
    End Function

End Class
