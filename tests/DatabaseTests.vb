Imports System.IO

' Loading the database: its errors and the schema export.
Public Class DatabaseTests

    <Fact>
    Public Sub StartWithoutTheDatabaseShowsAMessage()
        ' The folder is new and empty, so the program starts with no DRARIFEN.mdb beside it.
        ' Exactly one message is expected, naming the load handler and the file.
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(sFolder)
        Dim frmForm As frmMain = OpenMain(sFolder)
        Assert.Contains("frmMain_Load", Messages.Single())
        Assert.Contains("DRARIFEN.mdb", Messages.Single())
        frmForm.Close()
    End Sub

    <Fact>
    Public Sub RelationshipToAMissingTableShowsAMessageAndOneOfSystemTablesIsSkipped()
        ' The added relationship names Lost as its parent table, which the database does not have.
        ' The whole load therefore gives Nothing and exactly one message.
        Dim sFolder As String = ChangedDatabase("INSERT INTO MSysRelationships VALUES ('LostModes', 'Lost', 'ID', 'Modes', 'ID')")
        Dim objConnection As Object = Connect(Path.Combine(sFolder, "DRARIFEN.mdb"))
        Using tmrWatch As Timer = WatchMessages()
            Assert.Null(Common.getDataSetAndFill(objConnection))
        End Using
        Assert.Contains("getDataSetAndFill", Messages.Single())
        ' Two system tables and a relationship between them are added. The counts checked below
        ' equal the 10 tables and 9 relations that the export test finds in the database in the
        ' base directory, so neither the new tables nor their relationship is loaded, and no
        ' message is raised.
        sFolder = ChangedDatabase("CREATE TABLE MSysNavPaneGroups (Id INTEGER PRIMARY KEY, Name TEXT); " & _
            "CREATE TABLE MSysNavPaneGroupToObjects (Id INTEGER PRIMARY KEY, GroupID INTEGER); " & _
            "INSERT INTO MSysRelationships VALUES ('MSysNavPaneGroupsMSysNavPaneGroupToObjects', 'MSysNavPaneGroups', 'Id', 'MSysNavPaneGroupToObjects', 'GroupID')")
        Dim dstData As DataSet
        Using tmrWatch As Timer = WatchMessages()
            dstData = Common.getDataSetAndFill(Connect(Path.Combine(sFolder, "DRARIFEN.mdb")))
        End Using
        Assert.Empty(Messages)
        Assert.Equal(10, dstData.Tables.Count)
        Assert.Equal(9, dstData.Relations.Count)
    End Sub

    <Fact>
    Public Sub ErrorInTheCascadeNamesTheTable()
        ' Sub-modes without descriptions can't be listed when the cascade from the first mode
        ' reaches them.
        Dim frmForm As frmMain = OpenMain(ChangedDatabase("ALTER TABLE SubModes DROP COLUMN Description"))
        Assert.Contains("Table: Modes", Messages.Single())
        frmForm.Close()
    End Sub

    <Fact>
    Public Sub SchemaExportWritesTablesKeysAndRelationsOverAReadOnlyFile()
        ' The target is read-only, so the export has to replace the file despite the attribute.
        ' The schema read back from it is then checked.
        Dim sFile As String = Path.GetTempFileName()
        File.SetAttributes(sFile, FileAttributes.ReadOnly)
        Dim objConnection As Object = Connect(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DRARIFEN.mdb"))
        Assert.NotNull(Common.getDataSetAndFill(objConnection, True, sFile))
        Dim dstSchema As New DataSet
        dstSchema.ReadXmlSchema(sFile)
        Assert.Equal(10, dstSchema.Tables.Count)
        ' The relationships come out as the DataSet's relations (checked below), not as the system
        ' table that the tests above edit to add them.
        Assert.DoesNotContain("MSysRelationships", dstSchema.Tables.Cast(Of DataTable).Select(Function(dtbTable) dtbTable.TableName))
        Assert.Equal("ID", dstSchema.Tables("ImplementedProjects").PrimaryKey.Single().ColumnName)
        ' Cost reads back as Decimal, so the exported schema keeps the database's column types and
        ' not just their names.
        Assert.Equal(GetType(Decimal), dstSchema.Tables("ImplementedProjects").Columns("Cost").DataType)
        Assert.Equal(9, dstSchema.Relations.Count)
        Assert.Equal("Constraints", dstSchema.Relations("ConstraintsImprovements").ParentTable.TableName)
        Assert.Equal("ContraintID", dstSchema.Relations("ConstraintsImprovements").ChildColumns.Single().ColumnName)
    End Sub

End Class
