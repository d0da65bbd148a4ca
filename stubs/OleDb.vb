' Stand-in for System.Data.OleDb, which Mono does not implement, with only the members MechRW
' calls. It hands the work to SQLite through Mono.Data.Sqlite, in place of the Access engine:
' Data Source names the database file, which must exist, as with Access; the provider and password
' parts of the connection string are passed over; ? markers bind by position and the parameters'
' names are ignored, as in OLE DB.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Private strConnectionString As String = String.Empty
        Friend Connection As SqliteConnection

        Public Property ConnectionString() As String
            Get
                Return strConnectionString
            End Get
            Set(ByVal value As String)
                strConnectionString = value
            End Set
        End Property

        Public Sub Open()
            Dim strFile As String = DataSource()
            If Not IO.File.Exists(strFile) Then
                Throw New IO.FileNotFoundException("Could not find file '" & strFile & "'.", strFile)
            End If
            Dim objBuilder As New SqliteConnectionStringBuilder With {.DataSource = strFile}
            Connection = New SqliteConnection(objBuilder.ConnectionString)
            Connection.Open()
        End Sub

        Public Sub Close()
            If Connection IsNot Nothing Then
                Connection.Close()
                Connection = Nothing
            End If
        End Sub

        Private Function DataSource() As String
            For Each strPart As String In strConnectionString.Split(";"c)
                Dim intEquals As Integer = strPart.IndexOf("="c)
                If intEquals > 0 AndAlso String.Equals(strPart.Substring(0, intEquals).Trim, "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return strPart.Substring(intEquals + 1).Trim
                End If
            Next
            Return String.Empty
        End Function
    End Class

    Public Class OleDbCommand
        Private ReadOnly objConnection As OleDbConnection
        Private ReadOnly objParameters As New OleDbParameterCollection

        Public Property CommandText() As String

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            objConnection = connection
        End Sub

        Public ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return objParameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Using cmdSqlite As SqliteCommand = MakeCommand()
                Return cmdSqlite.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Using cmdSqlite As SqliteCommand = MakeCommand()
                Return New OleDbDataReader(cmdSqlite.ExecuteReader())
            End Using
        End Function

        Private Function MakeCommand() As SqliteCommand
            Dim cmdSqlite As New SqliteCommand(CommandText, objConnection.Connection)
            For Each objValue As Object In objParameters.Values
                ' A parameter without a name binds to the next ? marker.
                cmdSqlite.Parameters.Add(New SqliteParameter With {.Value = objValue})
            Next
            Return cmdSqlite
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly dicColumns As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly lstRows As New List(Of Object())
        Private intRow As Integer = -1

        ''' <summary>
        ''' Every row is read at once and the statement closed, so that, as with Access, an open
        ''' reader holds no lock while the program writes through another command or connection.
        ''' </summary>
        Friend Sub New(ByVal reader As SqliteDataReader)
            For intColumn As Integer = 0 To reader.FieldCount - 1
                dicColumns(reader.GetName(intColumn)) = intColumn
            Next
            While reader.Read()
                Dim objValues(reader.FieldCount - 1) As Object
                reader.GetValues(objValues)
                For intColumn As Integer = 0 To objValues.Length - 1
                    If TypeOf objValues(intColumn) Is Date Then objValues(intColumn) = AccessYear(CDate(objValues(intColumn)))
                Next
                lstRows.Add(objValues)
            End While
            reader.Close()
        End Sub

        ''' <summary>
        ''' Access takes a year under 100 in date text as a two-digit year: 00 to 29 in the 2000s, 30
        ''' to 99 in the 1900s. The program writes an empty date as year 0001, which Access keeps as 2001.
        ''' </summary>
        Private Shared Function AccessYear(ByVal dteValue As Date) As Date
            If dteValue.Year >= 100 Then Return dteValue
            Return dteValue.AddYears(If(dteValue.Year < 30, 2000, 1900))
        End Function

        Public Function Read() As Boolean
            intRow += 1
            Return intRow < lstRows.Count
        End Function

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return lstRows.Count > 0
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return lstRows(intRow)(dicColumns(name))
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

End Namespace
