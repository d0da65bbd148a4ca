Imports System.Data.OleDb

''' <summary>
''' Reads and writes rows of the Picture table through OleDb and logs each change to PictureAudit.
''' Each method opens and closes its own connection from the stored connection string. structPicture
''' caches the row last found by LocatePictureRecord, and the read-only properties read from it.
''' </summary>
Public Class clsPictureRecord
    Private structPicture As PictureStructure
    Private strConnectionString As String = String.Empty

    Public ReadOnly Property PictureID() As Object
        Get
            Return structPicture.intPictureID
        End Get
    End Property

    Public ReadOnly Property Filename() As Object
        Get
            Return structPicture.strFilename
        End Get
    End Property

    Public ReadOnly Property RegoCode() As Object
        Get
            Return structPicture.strRegoCode
        End Get
    End Property

    Public ReadOnly Property RWCCode() As Object
        Get
            Return structPicture.strRWCCode
        End Get
    End Property

    Public ReadOnly Property FileTimeStamp() As Object
        Get
            Return structPicture.dteFileTimeStamp
        End Get
    End Property

    Public Structure PictureStructure
        Dim intPictureID As Integer
        Dim strFilename As String
        Dim strRegoCode As String
        Dim strRWCCode As String
        Dim intMechanicVCN As Integer
        Dim dteFileTimeStamp As DateTime
    End Structure

    Public Sub New(ByVal inConnectionString As String)
        strConnectionString = inConnectionString
        ' Clears every field, then marks the record as not found with PictureID -1 and a fixed
        ' placeholder timestamp.
        structPicture = Nothing
        structPicture.intPictureID = -1
        structPicture.dteFileTimeStamp = #1/1/2001#
    End Sub

    Private Sub AddTextParameter(ByVal cmd As OleDbCommand, ByVal value As String)
        ' OleDb binds "?" placeholders by position, so callers must add values in the order they
        ' appear in the SQL. Nothing is stored as an empty string instead of a null.
        cmd.Parameters.AddWithValue("?", If(value, String.Empty))
    End Sub

    Public Function Create(ByVal inRego As String, ByVal inRWC As String, ByVal inFileName As String, ByVal inMechCreatedNum As Integer) As Integer
        Dim cnn As New OleDbConnection
        Dim rd As OleDbDataReader
        Dim strSQL As String
        Dim cmd As OleDbCommand
        Dim rtnPictureID As Integer = -1

        cnn.ConnectionString = strConnectionString
        cnn.Open()

        Dim strCreationDate As String = Format(Now, "yyyy-MM-dd HH:mm:ss")
        ' Reads the file's last write time before inserting, so the row records the file as it is
        ' now.
        Dim strFileTimeStamp As String = GetFileTimeStamp(inFileName)

        ' The text values go in as parameters, while the dates and the number are built into the
        ' SQL. The dates use yyyy-MM-dd HH:mm:ss, and Created and Modified get the same value.
        strSQL = "INSERT INTO Picture (FileName, VehicleCode, RWCCode, Created, Modified, MechanicVehicleCreationNumber, FileTimeStamp) VALUES (?, ?, ?" & _
                ", '" & strCreationDate & "', '" & strCreationDate & "', " & inMechCreatedNum.ToString & ", '" & strFileTimeStamp & "')"

        cmd = New OleDbCommand(strSQL, cnn)
        AddTextParameter(cmd, inFileName)
        AddTextParameter(cmd, inRego)
        AddTextParameter(cmd, inRWC)
        cmd.ExecuteNonQuery()

        'https://support.microsoft.com/en-us/kb/311713
        cmd.CommandText = "SELECT PictureID FROM Picture Where VehicleCode = ? and RWCCode = ? ORDER BY PictureID DESC"
        ' The new ID is read back as the highest PictureID for this rego and RWC pair, because the
        ' descending order puts it first. If no row matches, -1 is returned and audited.
        cmd.Parameters.Clear()
        AddTextParameter(cmd, inRego)
        AddTextParameter(cmd, inRWC)
        rd = cmd.ExecuteReader
        If rd.HasRows Then
            rd.Read()
            rtnPictureID = rd.Item("PictureID")
        End If
        rd.Close()
        cnn.Close()
        ' The audit row is written after this connection closes, on a connection of its own.
        CreateAuditRecord(rtnPictureID, "Create picture record for id " & rtnPictureID.ToString & " at " & inFileName)
        Return rtnPictureID
    End Function

    Private Function GetFileTimeStamp(ByVal strFile As String) As String
        Dim fi As System.IO.FileInfo

        fi = My.Computer.FileSystem.GetFileInfo(strFile)
        ' Formatted the same way as the Created and Modified values.
        Return Format(fi.LastWriteTime, "yyyy-MM-dd HH:mm:ss")
    End Function

    Public Sub UpdateFileName(ByVal intPictureID As Integer, ByVal inFileName As String)
        Dim cnn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim strSQL As String

        cnn.ConnectionString = strConnectionString
        cnn.Open()
        Dim strCreationDate As String = Format(Now, "yyyy-MM-dd HH:mm:ss")
        Dim strFileTimeStamp As String = GetFileTimeStamp(inFileName)
        ' Modified and FileTimeStamp are refreshed along with the name, so the row tracks the new
        ' file's last write time.
        strSQL = "UPDATE Picture SET FileName = ?, Modified = '" & strCreationDate & "', FileTimeStamp = '" & strFileTimeStamp & "' WHERE PictureID = " & intPictureID.ToString
        cmd = New OleDbCommand(strSQL, cnn)
        AddTextParameter(cmd, inFileName)
        cmd.ExecuteNonQuery()
        cnn.Close()
        CreateAuditRecord(intPictureID, "Update file name to " & inFileName)
    End Sub

    Public Sub UpdateRegoAndRWC(ByVal intPictureID As Integer, ByVal inRego As String, ByVal inRWC As String, ByVal inMechNum As String)
        Dim cnn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Dim strSQL As String

        cnn.ConnectionString = strConnectionString
        cnn.Open()
        ' The current values are read first only so the audit text can show them next to the new
        ' ones.
        strSQL = "SELECT * FROM Picture WHERE PictureID = " & intPictureID.ToString
        cmd = New OleDbCommand(strSQL, cnn)
        rd = cmd.ExecuteReader
        If rd.HasRows = True Then
            rd.Read()
            Dim strOldRego As String = rd.Item("VehicleCode")
            Dim strOldRWC As String = rd.Item("RWCCode")
            Dim intOldMechanicVCN As Integer = rd.Item("MechanicVehicleCreationNumber")
            Dim strCreationDate As String = Format(Now, "yyyy-MM-dd HH:mm:ss")
            strSQL = "UPDATE Picture SET VehicleCode = ?, RWCCode = ?, MechanicVehicleCreationNumber = ?, Modified = '" & strCreationDate & "' WHERE PictureID = " & intPictureID.ToString
            cmd = New OleDbCommand(strSQL, cnn)
            AddTextParameter(cmd, inRego)
            AddTextParameter(cmd, inRWC)
            AddTextParameter(cmd, inMechNum)
            cmd.ExecuteNonQuery()
            CreateAuditRecord(intPictureID, "Update VehicleCode = " & inRego & ", RWCCode = " & inRWC & ", MechanicVCN = " & inMechNum & " (Previous values = " & strOldRego & "/" & strOldRWC & "/" & intOldMechanicVCN.ToString & ")")
        Else
            ' No update and no audit row is written when the ID is not found.
            MessageBox.Show("Unable to locate Image record.", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        rd.Close()
        cnn.Close()
    End Sub

    Public Function LocatePictureRecord(ByVal inPictureID As Integer, ByVal inFileName As String) As PictureStructure
        Dim cnn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Dim rtnPictureID As Integer = -1

        cnn.ConnectionString = strConnectionString
        cnn.Open()

        ' Both the ID and the file name must match; a matching ID with a different name counts as
        ' not found.
        Dim strSQL As String = "SELECT PictureID, FileName, VehicleCode, RWCCode, MechanicVehicleCreationNumber FROM Picture Where FileName = ? and PictureID = " & inPictureID.ToString
        cmd = New OleDbCommand(strSQL, cnn)
        AddTextParameter(cmd, inFileName)
        rd = cmd.ExecuteReader
        If rd.HasRows Then
            rd.Read()
            structPicture.intPictureID = rd.Item("PictureID")
            structPicture.strFilename = rd.Item("FileName")
            structPicture.strRegoCode = rd.Item("VehicleCode")
            structPicture.strRWCCode = rd.Item("RWCCode")
            structPicture.intMechanicVCN = rd.Item("MechanicVehicleCreationNumber")
        Else
            ' Only the ID is reset here. The other fields keep whatever an earlier lookup stored,
            ' and FileTimeStamp is never filled by this method.
            structPicture.intPictureID = -1
        End If
        rd.Close()
        cnn.Close()
        ' PictureStructure is a value type, so the caller gets a copy and the properties keep
        ' reading the cached one.
        Return structPicture
    End Function

    Public Sub CreateAuditRecord(ByVal intPictureID As Integer, ByVal strAction As String)
        Dim cnn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim strSQL As String

        cnn.ConnectionString = strConnectionString
        cnn.Open()

        ' Writes one audit row per call, stamped with the current time. The action text is a
        ' parameter and the ID is built into the SQL.
        strSQL = "INSERT INTO PictureAudit (PictureID, ActionText, ActionDate) VALUES (" & intPictureID.ToString & ", ?, '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"
        cmd = New OleDbCommand(strSQL, cnn)
        AddTextParameter(cmd, strAction)
        cmd.ExecuteNonQuery()
        cnn.Close()
    End Sub
End Class
