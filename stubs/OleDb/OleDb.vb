' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which runs on Windows only and which
' Mono's System.Data does not implement. It keeps the members that LCIAT calls and does their work
' with SQLite (Mono.Data.Sqlite): DRARIFEN.mdb is a SQLite file here. It is compiled into LCIAT.exe
' (src/LCIAT.vbproj), where these types take the place of System.Data's.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Private ReadOnly msDataSource As String
        Friend Sqlite As SqliteConnection

        ''' <summary>Only the Data Source key is used; the others are accepted and left alone.</summary>
        Public Sub New(ByVal connectionString As String)
            Dim objBuilder As New Global.System.Data.Common.DbConnectionStringBuilder()
            objBuilder.ConnectionString = connectionString
            Me.msDataSource = CStr(objBuilder("Data Source"))
        End Sub

        Public Sub Open()
            ' Jet fails on a missing file, where SQLite would make an empty one.
            If Not IO.File.Exists(Me.msDataSource) Then
                Throw New IO.FileNotFoundException("Could not find file '" & IO.Path.GetFullPath(Me.msDataSource) & "'.", Me.msDataSource)
            End If
            Me.Sqlite = New SqliteConnection("Data Source=" & Me.msDataSource)
            Me.Sqlite.Open()
        End Sub

        Public Sub Close()
            If Me.Sqlite IsNot Nothing Then Me.Sqlite.Close()
        End Sub

        ''' <summary>
        ''' The table list: one row per table, MSys... tables being "SYSTEM TABLE". A restriction
        ''' that is not Nothing keeps the rows whose column in the same place equals it.
        ''' </summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            Dim dtbTables As New DataTable("Tables")
            For Each sColumn As String In New String() {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                dtbTables.Columns.Add(sColumn, GetType(String))
            Next
            Dim objCommand As New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%' ORDER BY name", Me.Sqlite)
            Using objReader As SqliteDataReader = objCommand.ExecuteReader()
                While objReader.Read()
                    Dim sName As String = objReader.GetString(0)
                    Dim objValues As Object() = {DBNull.Value, DBNull.Value, sName, If(sName.StartsWith("MSys", StringComparison.OrdinalIgnoreCase), "SYSTEM TABLE", "TABLE")}
                    Dim bKeep As Boolean = True
                    For iIndex As Integer = 0 To Math.Min(restrictions.Length, objValues.Length) - 1
                        If restrictions(iIndex) IsNot Nothing AndAlso Not restrictions(iIndex).Equals(objValues(iIndex)) Then bKeep = False
                    Next
                    If bKeep Then dtbTables.Rows.Add(objValues)
                End While
            End Using
            Return dtbTables
        End Function
    End Class

    Friend Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Me.CommandText = cmdText
            Me.Connection = connection
        End Sub
    End Class

    Friend Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        ''' <summary>Gives the table its primary key and column types from the database.</summary>
        Public Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType, ByVal srcTable As String) As DataTable()
            Return Me.Adapter().FillSchema(dataSet, schemaType, srcTable)
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Me.Adapter().Fill(dataSet, srcTable)
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return Me.Adapter().Fill(dataTable)
        End Function

        ' SQLite runs the command's SQL as it is given.
        Private Function Adapter() As SqliteDataAdapter
            Return New SqliteDataAdapter(New SqliteCommand(Me.SelectCommand.CommandText, Me.SelectCommand.Connection.Sqlite))
        End Function
    End Class

    Friend NotInheritable Class OleDbSchemaGuid
        ' Only the table list is served, so the value is no more than an identity.
        Public Shared ReadOnly Tables As Guid = Guid.NewGuid()
    End Class

End Namespace
