''' <summary>
''' Loads each user table reachable through an OLE DB connection into a new DataSet, schema first
''' and then rows, and rebuilds the database's relationships as DataRelations from the
''' MSysRelationships system table. Relationship rows are read twice: a distinct list gives one
''' entry per relationship, and a filtered view of the full table gives its column pairs. The schema
''' can optionally be written to an XSD file.
''' </summary>
Module Common
    ''' <summary>
    ''' Returns the filled DataSet, or Nothing on error; schemaFileName is used only when
    ''' isExportSchema is True.
    ''' </summary>
    Public Function getDataSetAndFill(ByRef connection As OleDb.OleDbConnection, Optional ByVal isExportSchema As Boolean = False, Optional ByVal schemaFileName As String = "") As DataSet
        Try
            ' Create the DataSet.
            Dim dataSetObject As New DataSet()
            Dim tableCmd As New OleDb.OleDbCommand()
            Dim tableDA As New OleDb.OleDbDataAdapter()
            tableCmd.Connection = connection
            ' The restriction array is catalog, schema, table name and table type, so "TABLE"
            ' limits the load to user tables.
            Dim tableOleDbSchemaTable As DataTable = connection.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"}) ' getting table list
            ' Every table of the database, system and linked ones too, to tell a table left out
            ' above from one that is not there.
            Dim allTablesSchemaTable As DataTable = connection.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, Nothing})
            Dim tableOledbRecord As DataRow
            Dim selectCmdText As Object
            Dim oleDbSelectDataAdapter As OleDb.OleDbDataAdapter
            Dim tableName As String
            For Each tableOledbRecord In tableOleDbSchemaTable.Rows
                tableName = tableOledbRecord.Item("TABLE_NAME")
                selectCmdText = "SELECT * FROM [" & tableName & "]"
                oleDbSelectDataAdapter = New OleDb.OleDbDataAdapter(New OleDb.OleDbCommand(selectCmdText, connection))
                ' FillSchema runs before Fill so the DataTable gets the source's keys and column
                ' types, not only the columns Fill would infer.
                oleDbSelectDataAdapter.FillSchema(dataSetObject, SchemaType.Source, tableName)
                ' The shared tableCmd and tableDA are repointed at each table in turn, filling the
                ' DataTable FillSchema just made under the same name.
                tableCmd.CommandText = selectCmdText
                tableDA.SelectCommand = tableCmd
                tableDA.Fill(dataSetObject, tableName)
            Next
            ' Create a table of child entities and the parent to which they relate.
            Dim relationGetCmdText As String
            ' DISTINCT collapses a multi-column relationship, stored as one row per column pair,
            ' into one row per relationship.
            relationGetCmdText = _
            "SELECT DISTINCT szRelationship, " & _
            "szReferencedObject, szObject " & _
            "FROM MSysRelationships"
            Dim relationGetCmd As OleDb.OleDbCommand
            relationGetCmd = New OleDb.OleDbCommand( _
            relationGetCmdText, connection)
            Dim relationTblAdapter As OleDb.OleDbDataAdapter
            relationTblAdapter = New OleDb.OleDbDataAdapter( _
            relationGetCmd)
            Dim relationTbl As New DataTable()
            relationTblAdapter.Fill(relationTbl)

            Dim sqlgetcolumn As String
            sqlgetcolumn = "SELECT * FROM MSysRelationships"
            Dim cmdgetcolumn As OleDb.OleDbCommand
            cmdgetcolumn = New OleDb.OleDbCommand(sqlgetcolumn, connection)
            Dim da As New OleDb.OleDbDataAdapter(cmdgetcolumn)
            Dim dt As New DataTable()
            da.Fill(dt)
            Dim view As DataView = dt.DefaultView

            Dim relationName, referencedTable, objectTable As String
            For Each relationTblRow As DataRow In relationTbl.Rows
                relationName = relationTblRow.Item("szRelationship")
                referencedTable = relationTblRow.Item("szReferencedObject")
                objectTable = relationTblRow.Item("szObject")
                ' A relationship of a system or linked table, which is not loaded, is skipped.
                If Not (dataSetObject.Tables.Contains(referencedTable) AndAlso dataSetObject.Tables.Contains(objectTable)) _
                    AndAlso allTablesSchemaTable.Select("TABLE_NAME = '" & referencedTable.Replace("'", "''") & "'").Length > 0 _
                    AndAlso allTablesSchemaTable.Select("TABLE_NAME = '" & objectTable.Replace("'", "''") & "'").Length > 0 Then Continue For
                ' Quotes are doubled so a name containing an apostrophe still forms a valid filter
                ' expression.
                view.RowFilter = "szRelationship = '" & relationName.Replace("'", "''") & "'"
                ' A relationship over three column pairs gives three-element arrays; index i pairs
                ' a parent column with its child column.
                Dim relationCols(view.Count - 1) As DataColumn
                Dim objectCols(view.Count - 1) As DataColumn
                For i As Integer = 0 To view.Count - 1
                    relationCols(i) = _
                    dataSetObject.Tables(referencedTable).Columns(view.Item(i)("szReferencedColumn"))
                    objectCols(i) = _
                    dataSetObject.Tables(objectTable).Columns(view.Item(i)("szColumn"))
                Next
                ' Create the relation and add it to the DataSet.
                Dim relation As DataRelation
                ' With createConstraints False, no unique or foreign key constraints are added to
                ' the tables.
                relation = New DataRelation(relationName, _
                relationCols, objectCols, False)
                dataSetObject.Relations.Add(relation)
            Next

            If isExportSchema Then
                ' Resetting the attributes lets WriteXmlSchema replace a read-only file.
                If System.IO.File.Exists(schemaFileName) Then
                    System.IO.File.SetAttributes(schemaFileName, IO.FileAttributes.Normal)
                End If
                dataSetObject.WriteXmlSchema(schemaFileName)
            End If

            Return dataSetObject
        Catch ex As Exception
            ' A StackFrame made with no arguments describes the current frame, so GetMethod names
            ' this function in the message.
            Dim StackFrameCall As New StackFrame()
            Dim currentMethod As String
            currentMethod = "Module Common" & vbCrLf
            currentMethod &= "Method:  " & StackFrameCall.GetMethod.Name & vbCrLf
            currentMethod &= "Message: " & ex.Message
            MsgBox(currentMethod, MsgBoxStyle.Critical, ex.Source)
            ' Any failure, such as a relationship naming a table that is not in the database,
            ' shows a message and returns Nothing, which callers must check.
            Return Nothing
        End Try
    End Function  'getDataSet

End Module
