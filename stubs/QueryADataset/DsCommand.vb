' Stand-in for the QueryADataset library (DsCommand: SQL over a DataSet), which no registry here
' serves. It copies the DataSet's tables into an in-memory SQLite database (Mono.Data.Sqlite),
' runs the SQL there as it is given and returns the result's DefaultView.
Imports Mono.Data.Sqlite

Namespace QueryADataset

    Public Class DsCommand

        Public Shared Function Execute(ByVal sql As String, ByVal ds As DataSet) As DataView
            Using objConnection As New SqliteConnection("Data Source=:memory:")
                objConnection.Open()
                For Each dtbTable As DataTable In ds.Tables
                    CopyTable(dtbTable, objConnection)
                Next
                Dim dtbResult As New DataTable()
                Using objAdapter As New SqliteDataAdapter(New SqliteCommand(sql, objConnection))
                    objAdapter.Fill(dtbResult)
                End Using
                Return dtbResult.DefaultView
            End Using
        End Function

        Private Shared Sub CopyTable(ByVal dtbTable As DataTable, ByVal objConnection As SqliteConnection)
            Dim sColumns As New List(Of String)
            Dim sParameters As New List(Of String)
            For Each dclColumn As DataColumn In dtbTable.Columns
                sColumns.Add("[" & dclColumn.ColumnName & "] " & SqlType(dclColumn.DataType))
                sParameters.Add("@p" & dclColumn.Ordinal)
            Next
            Using objCreate As New SqliteCommand("CREATE TABLE [" & dtbTable.TableName & "] (" & String.Join(", ", sColumns) & ")", objConnection)
                objCreate.ExecuteNonQuery()
            End Using
            Using objTransaction As SqliteTransaction = objConnection.BeginTransaction()
                Using objInsert As New SqliteCommand("INSERT INTO [" & dtbTable.TableName & "] VALUES (" & String.Join(", ", sParameters) & ")", objConnection, objTransaction)
                    For Each drwRow As DataRow In dtbTable.Rows
                        objInsert.Parameters.Clear()
                        For Each dclColumn As DataColumn In dtbTable.Columns
                            objInsert.Parameters.AddWithValue("@p" & dclColumn.Ordinal, drwRow(dclColumn))
                        Next
                        objInsert.ExecuteNonQuery()
                    Next
                End Using
                objTransaction.Commit()
            End Using
        End Sub

        ' The declared type decides the type of a result column read from it.
        Private Shared Function SqlType(ByVal objType As Type) As String
            Select Case Type.GetTypeCode(objType)
                Case TypeCode.Boolean
                    Return "BIT"
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64
                    Return "INTEGER"
                Case TypeCode.Decimal
                    Return "DECIMAL"
                Case TypeCode.Single, TypeCode.Double
                    Return "REAL"
                Case TypeCode.DateTime
                    Return "DATETIME"
                Case Else
                    Return "TEXT"
            End Select
        End Function
    End Class

End Namespace
