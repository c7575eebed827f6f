' Builds a wizard for browsing a chain of related lookup tables (Modes, SubModes,
' ConstraintLocations, ConstraintTypes, Constraints, ImprovementTypes, Improvements) down to
' implemented projects, and shows the chosen projects' details in a grid. The whole database is
' read once into a DataSet at load, and every later lookup runs against that DataSet. Each
' ListView is tagged with its table name. Two hashtables keyed by that name link each list to its
' control and to its current selection of IDs. A selection change records the new IDs and calls
' LoadData, which follows the DataSet's relations to refill each dependent list in turn. Selecting
' projects fills the grid from a formatted report query. A query page can instead pick projects by
' name.
Imports System.Data.OleDb
Imports QueryADataset

Public Class frmMain
    ''' <summary>
    ''' Filled once in frmMain_Load and used after the connection is closed, so every list, query
    ''' and filter reads this in-memory copy and not the database.
    ''' </summary>
    Private mobjDataset As DataSet
    ''' <summary>
    ''' Table name -&gt; Collection of the selected IDs, each stored as a string and keyed by that
    ''' same string, so Contains("7") tests whether ID 7 is selected. LoadData reads this to build
    ''' IN filters, so a mapped parent table needs an entry before its children are filled.
    ''' </summary>
    Private mobjSelected As New Hashtable
    ''' <summary>
    ''' Table name -&gt; ListView; only tables present here take part in LoadData's cascade or in
    ''' its parent filters.
    ''' </summary>
    Private mobjControls As New Hashtable
    ''' <summary>
    ''' Document links of the projects shown in the grid, rebuilt on each project selection and
    ''' opened by btnLink_Click.
    ''' </summary>
    Private mobjLinks As New Collection
    Private msProjectTable As String = "ImplementedProjects"
    ''' <summary>
    ''' Column names that every mapped table must have: the item text, the ID kept in the item's
    ''' Tag, and the tooltip text.
    ''' </summary>
    Private msDisplayField As String = "Name"
    Private msValueField As String = "ID"
    Private msDescriptionField As String = "Description"
    ''' <summary>
    ''' Report query with a {0} placeholder for a comma-separated list of project IDs, filled in by
    ''' lvwImplementedProjects_SelectedIndexChanged.
    ''' </summary>
    Private ReportSQL As String

    ''' <summary>
    ''' Each list's Tag holds its table name, because SelectedIndexChanged uses the Tag as the key
    ''' into both hashtables.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.lvwModes.Tag = "Modes"
        Me.lvwSubModes.Tag = "SubModes"
        Me.lvwConstraintLocations.Tag = "ConstraintLocations"
        Me.lvwConstraintTypes.Tag = "ConstraintTypes"
        Me.lvwConstraints.Tag = "Constraints"
        Me.lvwImprovementTypes.Tag = "ImprovementTypes"
        Me.lvwImprovements.Tag = "Improvements"
        Me.lvwImplementedProjects.Tag = "ImplementedProjects"
        ' Keys must match both the Tags above and the DataSet table names, since LoadData looks up
        ' the control and the DataTable by the same string.
        With Me.mobjControls
            .Add("Modes", Me.lvwModes)
            .Add("SubModes", Me.lvwSubModes)
            .Add("ConstraintLocations", Me.lvwConstraintLocations)
            .Add("ConstraintTypes", Me.lvwConstraintTypes)
            .Add("Constraints", Me.lvwConstraints)
            .Add("ImprovementTypes", Me.lvwImprovementTypes)
            .Add("Improvements", Me.lvwImprovements)
            .Add("ImplementedProjects", Me.lvwImplementedProjects)
        End With
        ' All joins are inner joins, so a project appears only when its improvement, constraint,
        ' location, submode, mode and performance metric rows all exist. Constraint and
        ' Constraints are bracketed because CONSTRAINT is an SQL keyword. The column spelling
        ' ContraintID is used as the table defines it.
        Me.ReportSQL = "SELECT ImplementedProjects.Name AS ProjectNumber, Modes.Name AS Mode, SubModes.Name AS SubMode, " & _
            "ImplementedProjects.Description AS ProjectDescription, Constraints.Name AS [Constraint], Improvements.Name AS Improvement, " & _
            "ProjectLocations.Description AS LocationDetails, ProjectLocations.City AS CityOrCounty, ProjectLocations.State, " & _
            "PerformanceMetric.Name AS PerformanceMetric, ImplementedProjects.PreValue, ImplementedProjects.ProjectedValue, " & _
            "ImplementedProjects.PostValue, ImplementedProjects.Cost, ImplementedProjects.SelectionCriteria, " & _
            "ImplementedProjects.Duration AS DurationInMonths, ImplementedProjects.Lessons,ImplementedProjects.DetailLink " & _
            "FROM PerformanceMetric INNER JOIN ((Modes INNER JOIN SubModes ON Modes.ID = SubModes.ModeID) INNER JOIN " & _
            "(ProjectLocations INNER JOIN (((ConstraintLocations INNER JOIN [Constraints] ON ConstraintLocations.ID = Constraints.ConstraintLocationID) " & _
            "INNER JOIN Improvements ON Constraints.ID = Improvements.ContraintID) INNER JOIN ImplementedProjects ON Improvements.ID = ImplementedProjects.ImprovementID) " & _
            "ON ProjectLocations.ID = ImplementedProjects.LocationID) ON SubModes.ID = ConstraintLocations.SubModeID) " & _
            "ON PerformanceMetric.ID = ImplementedProjects.PerformanceID WHERE (((ImplementedProjects.ID) In ({0})));"
    End Sub

    ''' <summary>
    ''' Refills every mapped child list of TableName from the current selection, then recurses into
    ''' each child, so one change cascades down the relation graph. The recursion ends only because
    ''' the DataSet's relations form no cycle among mapped tables. Errors are shown with the table
    ''' name, and the cascade stops at that point.
    ''' </summary>
    Private Function LoadData(ByVal TableName As String) As Boolean
        Try
            ' Unmapped tables end the cascade here, for example the leaf reached through relations
            ' to tables with no list.
            If Not mobjControls.ContainsKey(TableName) Then Return False
            Dim odrTable As DataTable = mobjDataset.Tables(TableName)
            Dim sTable As String
            If TypeOf Me.mobjControls(TableName) Is ListView Then
                Dim lvw As ListView = CType(Me.mobjControls(TableName), ListView)
                Dim clcItems As Collection = CType(Me.mobjSelected(TableName), Collection)
                ' filter using the in operator
                Dim sFilter As String
                Dim lValue As Long
                ' The leading 0 keeps the IN list valid when nothing is selected: with IDs 3 and 7
                ' selected the list is "0,3,7", and with none it is "0", which matches only a key
                ' of 0.
                sFilter = "0"
                For Each lValue In clcItems
                    sFilter = sFilter & "," & lValue.ToString
                Next
                ' Only the first column of each relation is used, so every relation here is taken
                ' to be single-column.
                For Each odrRelation As DataRelation In odrTable.ChildRelations
                    sTable = odrRelation.ChildTable.TableName
                    If Me.mobjControls.ContainsKey(sTable) Then
                        Dim tblChild As DataTable = mobjDataset.Tables(sTable)
                        Dim strFilter As String = odrRelation.ChildColumns(0).ColumnName & " IN (" & sFilter & ")"
                        ' This view, the child rows linked to the current selection, is used only
                        ' to narrow the child's other root parents below. The list itself is
                        ' filled later from a filter across all mapped parents.
                        Dim odvFiltered As New DataView(tblChild, strFilter, "", DataViewRowState.CurrentRows)
                        For Each odrRelation3 As DataRelation In tblChild.ParentRelations
                            If odrRelation3.ParentTable.TableName <> TableName Then
                                If mobjControls.ContainsKey(odrRelation3.ParentTable.TableName) Then
                                    ' Refreshes only other parents that are themselves roots (no
                                    ' parent relations), so that a root list such as a type list
                                    ' shows only entries still used by the child rows in view.
                                    If odrRelation3.ParentTable.ParentRelations.Count = 0 Then
                                        Dim sParent3 As String = odrRelation3.ParentTable.TableName
                                        Dim lvw3 As ListView = CType(Me.mobjControls(sParent3), ListView)
                                        ' Taken before ClearSelected, which puts a new Collection
                                        ' in the table rather than emptying the old one, so this
                                        ' variable still holds the previous selection for the
                                        ' Contains test below.
                                        clcItems = CType(Me.mobjSelected(sParent3), Collection)
                                        Dim sChildColumns3 As String = odrRelation3.ChildColumns(0).ColumnName
                                        ' ToTable(True, ...) returns the distinct values of the
                                        ' linking column, so each parent ID appears once in the IN
                                        ' list.
                                        Dim dtbChildColumns3 As DataTable = odvFiltered.ToTable(True, sChildColumns3)
                                        Dim strFilter3 As String
                                        Dim objRow3 As DataRow
                                        strFilter3 = "0"
                                        For Each objRow3 In dtbChildColumns3.Rows
                                            strFilter3 = strFilter3 & "," & objRow3(sChildColumns3).ToString
                                        Next
                                        ' Keeps only parent rows whose ID appears in the filtered
                                        ' child rows. For example, child rows pointing at parents
                                        ' 2, 2 and 5 give "ID IN (0,2,5)".
                                        Dim odv3 As DataView = New DataView(odrRelation3.ParentTable, Me.msValueField & " IN (" & strFilter3 & ")", "", DataViewRowState.CurrentRows)
                                        With lvw3
                                            Dim objItem As ListViewItem
                                            Dim drv As DataRowView
                                            .Items.Clear()
                                            Me.ClearSelected(sParent3)
                                            strFilter3 = "0"
                                            For Each drv In odv3
                                                objItem = New ListViewItem
                                                With objItem
                                                    .Text = drv.Item(Me.msDisplayField).ToString
                                                    .ToolTipText = drv.Item(Me.msDescriptionField).ToString
                                                    .Tag = drv.Item(Me.msValueField).ToString
                                                    ' Previously selected entries stay selected if they
                                                    ' are still listed. The Tag string is converted to
                                                    ' Long by UpdateSelected's Long overload.
                                                    If clcItems.Contains(objItem.Tag) Then
                                                        .Selected = True
                                                        Me.UpdateSelected(sParent3, objItem.Tag)
                                                        strFilter3 = strFilter3 & "," & drv.Item(Me.msValueField).ToString
                                                    End If
                                                End With
                                                .Items.Add(objItem)
                                            Next
                                            .Sort()
                                            ' A root list that lost all its selected entries falls
                                            ' back to its first item, after Sort, so the child
                                            ' filter below is never left with only the 0
                                            ' placeholder while items exist.
                                            If .SelectedItems.Count = 0 AndAlso .Items.Count > 0 Then
                                                .Items(0).Selected = True
                                                Me.UpdateSelected(sParent3, .Items(0).Tag)
                                                strFilter3 = strFilter3 & "," & .Items(0).Tag.ToString
                                            End If
                                        End With
                                    End If
                                End If
                            End If
                        Next
                        Dim sRelation As String = ""
                        ' Builds one IN clause per mapped parent and joins them with AND, so a
                        ' child row is shown only when each of its mapped parents is selected. For
                        ' example, with locations 2 and 5 and type 1 selected:
                        ' "ConstraintLocationID IN (0,2,5) AND X IN (0,1)". A mapped parent with
                        ' no entry in mobjSelected makes the For Each below throw.
                        For Each odrRelation2 As DataRelation In tblChild.ParentRelations
                            Dim sParent2 As String = odrRelation2.ParentTable.TableName
                            Dim sFilter2 As String = "0"
                            If Me.mobjControls.ContainsKey(sParent2) Then
                                clcItems = CType(Me.mobjSelected(sParent2), Collection)
                                Dim lValue2 As Long
                                For Each lValue2 In clcItems
                                    sFilter2 = sFilter2 & "," & lValue2.ToString
                                Next
                                If sRelation <> "" Then sRelation = sRelation & " AND "
                                sRelation = sRelation & odrRelation2.ChildColumns(0).ColumnName & " IN (" & sFilter2 & ")"
                            End If
                        Next
                        ' Replaces the single-relation view above with the combined filter across
                        ' all mapped parents.
                        odvFiltered = New DataView(tblChild, sRelation, "", DataViewRowState.CurrentRows)
                        lvw = CType(Me.mobjControls(sTable), ListView)
                        clcItems = CType(Me.mobjSelected(sTable), Collection)
                        ' A list being filled for the first time has no entry yet, so an empty
                        ' collection keeps the Contains test working.
                        If clcItems Is Nothing Then clcItems = New Collection
                        With lvw
                            Dim drv As DataRowView
                            .Items.Clear()
                            Me.ClearSelected(sTable)
                            For Each drv In odvFiltered
                                Dim objItem As ListViewItem = New ListViewItem
                                With objItem
                                    .Text = drv.Item(Me.msDisplayField).ToString
                                    .ToolTipText = drv.Item(Me.msDescriptionField).ToString
                                    .Tag = drv.Item(Me.msValueField).ToString
                                    If clcItems.Contains(objItem.Tag) Then
                                        .Selected = True
                                        Me.UpdateSelected(sTable, objItem.Tag)
                                    End If
                                End With
                                .Items.Add(objItem)
                            Next
                            ' As with the root lists above, a list left empty gets no
                            ' selection.
                            If .SelectedItems.Count = 0 AndAlso .Items.Count > 0 Then
                                .Items(0).Selected = True
                                Me.UpdateSelected(sTable, .Items(0).Tag)
                            End If
                        End With
                        ' Recursing after this list's selection is recorded lets the grandchildren
                        ' filter on it; an empty list passes on only "0", which empties its
                        ' descendants in turn.
                        Me.LoadData(sTable)
                    End If
                Next
            End If
        Catch ex As Exception
            ' A StackFrame built here describes the current method, so the message names LoadData.
            Dim objFrame As New StackFrame()
            Dim sText As String = "Class:   " & Me.GetType().Name & vbCrLf
            sText &= "Method:  " & objFrame.GetMethod().Name & vbCrLf
            sText &= "Table: " & TableName & vbCrLf
            sText &= "Message: " & ex.Message
            MsgBox(sText, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Function

    ''' <summary>
    ''' Loads the data, sets up each list with one header-less column and its first selection, then
    ''' runs the cascade from Modes. Event handlers are attached only at the end, so the selections
    ''' made during setup do not call LoadData again. Any error skips the rest of the setup.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' intialize data
            Dim sConnectString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=DRARIFEN.mdb;User ID=Admin;"
            Dim cndConnection As New OleDbConnection(sConnectString)
            cndConnection.Open()
            ' The connection is needed only for this fill; afterwards every query is passed the
            ' DataSet instead of the connection.
            Me.mobjDataset = Common.getDataSetAndFill(cndConnection, False, "")
            cndConnection.Close()

            ' Load Modes
            With Me.lvwModes
                .View = View.Details
                .HeaderStyle = ColumnHeaderStyle.None
                ' One column sized to the client width less the scroll bar width, so the item text
                ' fills the row without a horizontal scroll bar; ResizeHandler keeps this width in
                ' step.
                Dim clh As New ColumnHeader
                With clh
                    .Width = Me.lvwModes.ClientSize.Width - SystemInformation.VerticalScrollBarWidth
                End With
                .Columns.Add(clh)
                ' Keeps the selection visible when focus moves to another list.
                .HideSelection = False
                Dim drwCurrent As DataRow
                Dim objItem As ListViewItem
                For Each drwCurrent In Me.mobjDataset.Tables("Modes").Rows
                    objItem = New ListViewItem
                    With objItem
                        .Text = drwCurrent(Me.msDisplayField).ToString
                        .ToolTipText = drwCurrent(Me.msDescriptionField).ToString
                        .Tag = drwCurrent(Me.msValueField).ToString
                    End With
                    .Items.Add(objItem)
                Next
                .Sort()
                ' Items(0) throws on an empty table, which lands in the Catch and skips the
                ' remaining setup.
                objItem = .Items(0)
                objItem.Selected = True
                ' intialize the list
                Me.UpdateSelected("Modes", objItem.Tag)
            End With

            ' SubModes and ConstraintLocations get no items here; LoadData fills them through
            ' their relations and gives them their first selection entries.
            With Me.lvwSubModes
                .View = View.Details
                .HeaderStyle = ColumnHeaderStyle.None
                Dim clh As New ColumnHeader
                With clh
                    .Width = Me.lvwSubModes.ClientSize.Width - SystemInformation.VerticalScrollBarWidth
                End With
                .Columns.Add(clh)
                .HideSelection = False
            End With

            With Me.lvwConstraintLocations
                .View = View.Details
                .HeaderStyle = ColumnHeaderStyle.None
                Dim clh As New ColumnHeader
                With clh
                    .Width = Me.lvwConstraintLocations.ClientSize.Width - SystemInformation.VerticalScrollBarWidth
                End With
                .Columns.Add(clh)
                .HideSelection = False
            End With

            With Me.lvwConstraintTypes
                .View = View.Details
                .HeaderStyle = ColumnHeaderStyle.None
                Dim clh As New ColumnHeader
                With clh
                    .Width = Me.lvwConstraintTypes.ClientSize.Width - SystemInformation.VerticalScrollBarWidth
                End With
                .Columns.Add(clh)
                .HideSelection = False
                Dim drwCurrent As DataRow
                Dim objItem As ListViewItem
                For Each drwCurrent In Me.mobjDataset.Tables("ConstraintTypes").Rows
                    objItem = New ListViewItem
                    With objItem
                        .Text = drwCurrent(Me.msDisplayField).ToString
                        .ToolTipText = drwCurrent(Me.msDescriptionField).ToString
                        .Tag = drwCurrent(Me.msValueField).ToString
                    End With
                    .Items.Add(objItem)
                Next
                .Sort()
                objItem = .Items(0)
                objItem.Selected = True
                ' intialize the list
                Me.UpdateSelected("ConstraintTypes", objItem.Tag)
            End With

            With Me.lvwConstraints
                .View = View.Details
                .HeaderStyle = ColumnHeaderStyle.None
                Dim clh As New ColumnHeader
                With clh
                    .Width = Me.lvwConstraints.ClientSize.Width - SystemInformation.VerticalScrollBarWidth
                End With
                .Columns.Add(clh)
                .HideSelection = False
                Dim drwCurrent As DataRow
                Dim objItem As ListViewItem
                For Each drwCurrent In Me.mobjDataset.Tables("Constraints").Rows
                    objItem = New ListViewItem
                    With objItem
                        .Text = drwCurrent(Me.msDisplayField).ToString
                        .ToolTipText = drwCurrent(Me.msDescriptionField).ToString
                        .Tag = drwCurrent(Me.msValueField).ToString
                    End With
                    .Items.Add(objItem)
                Next
                .Sort()
                objItem = .Items(0)
                objItem.Selected = True
                ' intialize the list
                Me.UpdateSelected("Constraints", objItem.Tag)
            End With

            With Me.lvwImprovementTypes
                .View = View.Details
                .HeaderStyle = ColumnHeaderStyle.None
                Dim clh As New ColumnHeader
                With clh
                    .Width = Me.lvwImprovementTypes.ClientSize.Width - SystemInformation.VerticalScrollBarWidth
                End With
                .Columns.Add(clh)
                .HideSelection = False
                Dim drwCurrent As DataRow
                Dim objItem As ListViewItem
                For Each drwCurrent In Me.mobjDataset.Tables("ImprovementTypes").Rows
                    objItem = New ListViewItem
                    With objItem
                        .Text = drwCurrent(Me.msDisplayField).ToString
                        .ToolTipText = drwCurrent(Me.msDescriptionField).ToString
                        .Tag = drwCurrent(Me.msValueField).ToString
                    End With
                    .Items.Add(objItem)
                Next
                .Sort()
                objItem = .Items(0)
                objItem.Selected = True
                ' intialize the list
                Me.UpdateSelected("ImprovementTypes", objItem.Tag)
            End With

            With Me.lvwImprovements
                .View = View.Details
                .HeaderStyle = ColumnHeaderStyle.None
                Dim clh As New ColumnHeader
                With clh
                    .Width = Me.lvwImprovements.ClientSize.Width - SystemInformation.VerticalScrollBarWidth
                End With
                .Columns.Add(clh)
                .HideSelection = False
                Dim drwCurrent As DataRow
                Dim objItem As ListViewItem
                For Each drwCurrent In Me.mobjDataset.Tables("Improvements").Rows
                    objItem = New ListViewItem
                    With objItem
                        .Text = drwCurrent(Me.msDisplayField).ToString
                        .ToolTipText = drwCurrent(Me.msDescriptionField).ToString
                        .Tag = drwCurrent(Me.msValueField).ToString
                    End With
                    .Items.Add(objItem)
                Next
                .Sort()
                objItem = .Items(0)
                objItem.Selected = True
                ' intialize the list
                Me.UpdateSelected("Improvements", objItem.Tag)
            End With

            ' ListView.Clear removes columns as well as items, so the column is added afterwards.
            ' No item is selected here, so the details grid stays empty until a project is chosen.
            With Me.lvwImplementedProjects
                Dim sTable As String = "ImplementedProjects"
                Dim odrTable As DataTable = Me.mobjDataset.Tables(sTable)
                .Clear()
                .Tag = sTable
                .View = View.Details
                .HeaderStyle = ColumnHeaderStyle.None
                Dim clh As New ColumnHeader
                With clh
                    .Width = Me.lvwImplementedProjects.ClientSize.Width - SystemInformation.VerticalScrollBarWidth
                End With
                .Columns.Add(clh)
                .HideSelection = False
                Dim drwCurrent As DataRow
                Dim objItem As ListViewItem
                For Each drwCurrent In odrTable.Rows
                    objItem = New ListViewItem
                    With objItem
                        .Text = drwCurrent(Me.msDisplayField).ToString
                        .ToolTipText = drwCurrent(Me.msDescriptionField).ToString
                        .Tag = drwCurrent(Me.msValueField).ToString
                    End With
                    .Items.Add(objItem)
                Next
            End With

            ' Modes is the start of the cascade; the initial selections recorded above serve as
            ' the parent filters for the lists LoadData fills.
            Me.LoadData("Modes")

            'updating query screen
            Dim sSQL As String
            Dim odtData As DataTable

            ' GROUP BY gives each name once, sorted, even when several rows share it.
            sSQL = "SELECT Name FROM ImplementedProjects GROUP BY Name ORDER BY Name;"
            odtData = DsCommand.Execute(sSQL, Me.mobjDataset).ToTable
            With Me.cboProjects.Items
                Dim odrRow As DataRow
                .Clear()
                For Each odrRow In odtData.Rows
                    .Add(odrRow(0).ToString)
                Next
                ' Setting SelectedIndex raises cboQueries_SelectedIndexChanged, which checks the
                ' matching option; cboConstraints is set last, so its option ends up checked.
                If .Count > 0 Then Me.cboProjects.SelectedIndex = 0
            End With

            sSQL = "SELECT Name FROM Improvements GROUP BY Name ORDER BY Name;"
            odtData = DsCommand.Execute(sSQL, Me.mobjDataset).ToTable
            With Me.cboImprovements.Items
                Dim odrRow As DataRow
                .Clear()
                For Each odrRow In odtData.Rows
                    .Add(odrRow(0).ToString)
                Next
                If .Count > 0 Then Me.cboImprovements.SelectedIndex = 0
            End With

            sSQL = "SELECT Name FROM [Constraints] GROUP BY Name ORDER BY Name;"
            odtData = DsCommand.Execute(sSQL, Me.mobjDataset).ToTable
            With Me.cboConstraints.Items
                Dim odrRow As DataRow
                .Clear()
                For Each odrRow In odtData.Rows
                    .Add(odrRow(0).ToString)
                Next
                If .Count > 0 Then Me.cboConstraints.SelectedIndex = 0
            End With

            ' Attached here rather than with Handles, so that SelectedIndexChanged can detach and
            ' reattach them around LoadData. lvwImplementedProjects is absent because its own
            ' handler is wired with Handles.
            AddHandler Me.lvwConstraintLocations.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            AddHandler Me.lvwConstraints.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            AddHandler Me.lvwConstraintTypes.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            AddHandler Me.lvwImprovements.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            AddHandler Me.lvwImprovementTypes.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            AddHandler Me.lvwModes.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            AddHandler Me.lvwSubModes.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            AddHandler Me.Resize, AddressOf Me.ResizeHandler

            ' Raises optWizard_CheckedChanged, which disables the query panel when this changes
            ' the state.
            optWizard.Checked = True

            Me.objWizard.Title = Me.pgeWelcome.Title

            Me.grdDetails.Styles("Normal").WordWrap = True

        Catch ex As Exception
            MsgBox(Me.GetType.ToString & ".frmMain_Load" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one ID to a table's selection, creating the collection on first use. An ID already
    ''' present returns early, since adding a duplicate key to a Collection throws.
    ''' </summary>
    Public Sub UpdateSelected(ByVal sKey As String, ByVal lValue As Long)
        Try
            With Me.mobjSelected
                Dim clcItems As Collection
                If .ContainsKey(sKey) Then
                    clcItems = CType(.Item(sKey), Collection)
                    If clcItems.Contains(lValue.ToString) Then Exit Sub
                    clcItems.Add(lValue.ToString, lValue)
                Else
                    ' The ID string is both the item and the key, so lookups by Contains and by
                    ' value agree.
                    clcItems = New Collection
                    clcItems.Add(lValue.ToString, lValue)
                    .Add(sKey, clcItems)
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.GetType.ToString & ".UpdateSelected" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Puts a new, empty Collection in the table instead of clearing the old one, so code that
    ''' already holds the old collection still sees the previous selection.
    ''' </summary>
    Public Sub ClearSelected(ByVal sKey As String)
        Try
            With Me.mobjSelected
                If .ContainsKey(sKey) Then
                    .Item(sKey) = New Collection
                Else
                    .Add(sKey, New Collection)
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.GetType.ToString & ".ClearSelected" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Stores the given collection itself, so later changes through either reference are shared.
    ''' </summary>
    Public Sub UpdateSelected(ByVal sKey As String, ByVal objCollection As Collection)
        Try
            With Me.mobjSelected
                If .ContainsKey(sKey) Then
                    .Item(sKey) = objCollection
                Else
                    .Add(sKey, objCollection)
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.GetType.ToString & ".UpdateSelected" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Shared handler for the seven filter lists; rewrites the sender's selection in mobjSelected
    ''' and cascades it with LoadData.
    ''' </summary>
    Private Sub SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim lvw As ListView = CType(sender, ListView)
            ' ListView raises this event with no selection while moving the selection from one
            ' item to another; returning here keeps the old IDs until the new item is selected.
            If lvw.SelectedItems.Count = 0 Then Exit Sub
            Dim sKey As String = lvw.Tag.ToString
            ' Rebuilt from scratch so that deselected items drop out of the filter.
            Me.ClearSelected(sKey)
            Dim objItem As ListViewItem
            For Each objItem In lvw.SelectedItems
                Me.UpdateSelected(sKey, objItem.Tag)
            Next
            ' do not trigger event procedures
            RemoveHandler Me.lvwConstraintLocations.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            RemoveHandler Me.lvwConstraints.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            RemoveHandler Me.lvwConstraintTypes.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            RemoveHandler Me.lvwImprovements.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            RemoveHandler Me.lvwImprovementTypes.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            RemoveHandler Me.lvwModes.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            RemoveHandler Me.lvwSubModes.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged

            ' LoadData selects items in other lists; with the handlers detached those changes do
            ' not re-enter this method. Reattaching afterwards, whether LoadData succeeded or
            ' showed an error, keeps later clicks working.
            Me.LoadData(sKey)

            AddHandler Me.lvwConstraintLocations.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            AddHandler Me.lvwConstraints.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            AddHandler Me.lvwConstraintTypes.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            AddHandler Me.lvwImprovements.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            AddHandler Me.lvwImprovementTypes.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            AddHandler Me.lvwModes.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged
            AddHandler Me.lvwSubModes.SelectedIndexChanged, AddressOf Me.SelectedIndexChanged

            ' Selecting a mode also sets the guidance text on the improvements page.
            ' SelectedItems(0) exists because of the early exit above.
            If sKey = "Modes" Then
                Dim strMode As String = Me.lvwModes.SelectedItems(0).Text
                Dim sText As String
                With Me.pgeImprovements
                    Select Case strMode
                        Case "Deepwater Ports and Inland Waterways"
                            sText = "• Less than $1 million" & vbCrLf
                            sText &= "• Location-specific actions" & vbCrLf
                            sText &= "• Mainly operational actions including technology deployments" & vbCrLf
                            sText &= "• Completed in less than 2 years"
                            Me.pgeImprovements.Title = "Improvements Selection (Deepwater Ports and Inland Waterways)"
                            Me.pgeImprovements.SubTitle = sText
                        Case "Rail"
                            sText = "• Class I railroad – $1 million to $10 million; Less than 2 years" & vbCrLf
                            sText &= "• Regional railroad less than $2 million; Less than 1 year" & vbCrLf
                            sText &= "• Short line railroad – less than $500,000; Less than 6 months"
                            Me.pgeImprovements.Title = "Improvements Selection (Rail)"
                            Me.pgeImprovements.SubTitle = sText
                        Case "Highway"
                            sText = "• Less than $1 million" & vbCrLf
                            sText &= "• Spot or location-specific improvements" & vbCrLf
                            sText &= "• No right-of-way acquisition; No minimal environmental clearances necessary" & vbCrLf
                            sText &= "• Implementation at District operation unit level" & vbCrLf
                            sText &= "• Completed in less than 1 year"
                            Me.pgeImprovements.Title = "Improvements Selection (Highway)"
                            Me.pgeImprovements.SubTitle = sText
                        ' Modes without their own text get a generic title and prompt.
                        Case Else
                            Me.pgeImprovements.Title = "Improvements Selection"
                            Me.pgeImprovements.SubTitle = "Select improvement actions"
                    End Select
                End With
            End If

        Catch ex As Exception
            Dim objFrame As New StackFrame()
            Dim sText As String = "Class:   " & Me.GetType().Name & vbCrLf
            sText &= "Method:  " & objFrame.GetMethod().Name & vbCrLf
            sText &= "Message: " & ex.Message
            MsgBox(sText, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps each list's single column at client width less scroll bar width. It is attached at the
    ''' end of frmMain_Load, after every column exists, so Columns(0) is present.
    ''' </summary>
    Private Sub ResizeHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            With Me.lvwModes
                .Columns(0).Width = .ClientSize.Width - SystemInformation.VerticalScrollBarWidth
            End With
            With Me.lvwSubModes
                .Columns(0).Width = .ClientSize.Width - SystemInformation.VerticalScrollBarWidth
            End With
            With Me.lvwConstraintLocations
                .Columns(0).Width = .ClientSize.Width - SystemInformation.VerticalScrollBarWidth
            End With
            With Me.lvwConstraintTypes
                .Columns(0).Width = .ClientSize.Width - SystemInformation.VerticalScrollBarWidth
            End With
            With Me.lvwConstraints
                .Columns(0).Width = .ClientSize.Width - SystemInformation.VerticalScrollBarWidth
            End With
            With Me.lvwImprovementTypes
                .Columns(0).Width = .ClientSize.Width - SystemInformation.VerticalScrollBarWidth
            End With
            With Me.lvwImprovements
                .Columns(0).Width = .ClientSize.Width - SystemInformation.VerticalScrollBarWidth
            End With
            With Me.lvwImplementedProjects
                .Columns(0).Width = .ClientSize.Width - SystemInformation.VerticalScrollBarWidth
            End With
        Catch ex As Exception
            Dim objFrame As New StackFrame()
            Dim sText As String = "Class:   " & Me.GetType().Name & vbCrLf
            sText &= "Method:  " & objFrame.GetMethod().Name & vbCrLf
            sText &= "Message: " & ex.Message
            MsgBox(sText, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the selected projects field by field in grdDetails and collects their document links.
    ''' </summary>
    Private Sub lvwImplementedProjects_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwImplementedProjects.SelectedIndexChanged
        Try
            ' With nothing selected, the grid and link button are cleared, which also happens
            ' briefly while the selection moves between items.
            If Me.lvwImplementedProjects.SelectedItems.Count = 0 Then
                Me.grdDetails.Rows.Count = 0
                Me.btnLink.Enabled = False
                Exit Sub
            Else
                Me.btnLink.Enabled = False
                ' Links are gathered anew for each selection, across all selected projects.
                Me.mobjLinks = New Collection
            End If
            Dim sKey As String = Me.lvwImplementedProjects.Tag.ToString
            Me.ClearSelected(sKey)
            Dim objItem As ListViewItem
            ' IDs go into ReportSQL's IN list with the same leading 0; projects 12 and 15 give "In
            ' (0,12,15)".
            Dim sFilter As String = "0"
            For Each objItem In Me.lvwImplementedProjects.SelectedItems
                Me.UpdateSelected(sKey, objItem.Tag)
                sFilter += "," + objItem.Tag
            Next
            Dim dtbData As DataTable
            Dim drwCurrent As DataRow
            ' String.Format puts the ID list where ReportSQL has {0}.
            Dim sSQL As String = String.Format(Me.ReportSQL, sFilter)
            dtbData = QueryADataSet.DsCommand.Execute(sSQL, Me.mobjDataset).ToTable()
            Dim sLink As String
            Dim iIndex As Integer
            Me.grdDetails.Rows.Count = 0
            For Each drwCurrent In dtbData.Rows
                For iIndex = 0 To dtbData.Columns.Count - 1
                    ' Each non-null field becomes one grid row of column name and value, so empty
                    ' fields take no space.
                    If Not IsDBNull(drwCurrent(iIndex)) Then
                        With Me.grdDetails
                            .Rows.Count += 1
                            .Item(.Rows.Count - 1, 0) = dtbData.Columns(iIndex).ColumnName
                        End With
                        ' Cost is shown as currency in the current culture, for example 1500 as a
                        ' currency string with the local symbol.
                        If dtbData.Columns(iIndex).ColumnName = "Cost" Then
                            Me.grdDetails.Item(Me.grdDetails.Rows.Count - 1, 1) = CDec(drwCurrent(iIndex)).ToString("C")
                        Else
                            Me.grdDetails.Item(Me.grdDetails.Rows.Count - 1, 1) = drwCurrent(iIndex).ToString()
                            ' DetailLink may hold several links separated by semicolons; each
                            ' becomes one entry in mobjLinks.
                            If dtbData.Columns(iIndex).ColumnName = "DetailLink" Then
                                Me.btnLink.Enabled = True
                                For Each sLink In Split(drwCurrent(iIndex).ToString, ";", -1, CompareMethod.Text)
                                    Me.mobjLinks.Add(sLink)
                                Next
                            End If
                        End If
                        Me.grdDetails.AutoSizeRow(Me.grdDetails.Rows.Count - 1)
                    End If
                Next
                ' Two blank rows separate projects, and the last pair is removed after the
                ' loop, if the query gave any project. For example, projects with 5 and 4 shown
                ' fields give 5+2+4+2 = 13 rows, then 11.
                Me.grdDetails.Rows.Count += 2
            Next
            If Me.grdDetails.Rows.Count > 0 Then Me.grdDetails.Rows.Count -= 2
        Catch ex As Exception
            Dim objFrame As New StackFrame()
            Dim sText As String = "Class:   " & Me.GetType().Name & vbCrLf
            sText &= "Method:  " & objFrame.GetMethod().Name & vbCrLf
            sText &= "Message: " & ex.Message
            MsgBox(sText, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both option buttons; the query panel is usable only while the query option is
    ''' checked.
    ''' </summary>
    Private Sub optWizard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWizard.CheckedChanged, optQuery.CheckedChanged
        Try
            Me.pnlQuery.Enabled = Me.optQuery.Checked
        Catch ex As Exception
            Dim objFrame As New StackFrame()
            Dim sText As String = "Class:   " & Me.GetType().Name & vbCrLf
            sText &= "Method:  " & objFrame.GetMethod().Name & vbCrLf
            sText &= "Message: " & ex.Message
            MsgBox(sText, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Choosing from a combo box checks its matching option, so the next query uses the list the
    ''' user last touched. The Select Case depends on the controls' Name values.
    ''' </summary>
    Private Sub cboQueries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboConstraints.SelectedIndexChanged, cboImprovements.SelectedIndexChanged, cboProjects.SelectedIndexChanged
        Try
            Dim sControl As String = CType(sender, ComboBox).Name
            Select Case sControl
                Case "cboConstraints"
                    Me.optConstraints.Checked = True
                Case "cboImprovements"
                    Me.optImprovements.Checked = True
                Case "cboProjects"
                    Me.optProjects.Checked = True
            End Select
        Catch ex As Exception
            Dim objFrame As New StackFrame()
            Dim sText As String = "Class:   " & Me.GetType().Name & vbCrLf
            sText &= "Method:  " & objFrame.GetMethod().Name & vbCrLf
            sText &= "Message: " & ex.Message
            MsgBox(sText, MsgBoxStyle.Critical, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' In query mode the solutions page was reached straight from the method page, so Back returns
    ''' there and cancels the default step.
    ''' </summary>
    Private Sub objWizard_BackClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles objWizard.BackClick
        If Me.pgeSolutions.Selected AndAlso Me.optQuery.Checked Then
            Me.pgeMethod.Selected = True
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' On the method page in query mode, builds a row filter for ImplementedProjects from the
    ''' checked option, fills the project list, and jumps to the solutions page. In wizard mode the
    ''' default Next step is left to run.
    ''' </summary>
    Private Sub objWizard_NextClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles objWizard.NextClick
        Try
            If Me.pgeMethod.Selected Then
                If Me.optWizard.Checked = True Then
                    Exit Sub
                Else
                    Dim sSQL As String = ""
                    If optConstraints.Checked Then
                        ' Apostrophes are doubled so a name containing one stays inside the SQL
                        ' string literal.
                        sSQL = "SELECT ID FROM [Constraints] WHERE Name = '" & Replace(Me.cboConstraints.Text, "'", "''") & "';"
                        Dim odv As DataView = DsCommand.Execute(sSQL, Me.mobjDataset)
                        Dim sFilter As String = "0"
                        Dim odr As DataRowView
                        ' Several constraints may share a name, so every matching ID goes into the
                        ' list.
                        For Each odr In odv
                            sFilter &= "," & odr.Item(0).ToString
                        Next
                        ' Constraint IDs are turned into improvement IDs through ContraintID,
                        ' spelled as the table defines it.
                        sSQL = "SELECT ID FROM Improvements WHERE ContraintID IN (" & sFilter & ");"
                        odv = DsCommand.Execute(sSQL, Me.mobjDataset)
                        sFilter = "0"
                        For Each odr In odv
                            sFilter &= "," & odr.Item(0).ToString
                        Next
                        sSQL = "ImprovementID IN (" & sFilter & ")"
                    ElseIf optImprovements.Checked Then
                        sSQL = "SELECT ID FROM Improvements WHERE Name = '" & Replace(Me.cboImprovements.Text, "'", "''") & "';"
                        Dim odv As DataView = DsCommand.Execute(sSQL, Me.mobjDataset)
                        Dim sFilter As String = "0"
                        Dim odr As DataRowView
                        For Each odr In odv
                            sFilter &= "," & odr.Item(0).ToString
                        Next
                        sSQL = "ImprovementID IN (" & sFilter & ")"
                    ElseIf optProjects.Checked Then
                        ' A DataView RowFilter expression, not SQL; it matches projects by name
                        ' directly.
                        sSQL = "NAME ='" & Replace(Me.cboProjects.Text, "'", "''") & "'"
                    End If
                    ' If no option is checked the filter stays empty and every project is listed.
                    Dim odvData As DataView = New DataView(Me.mobjDataset.Tables("ImplementedProjects"), sSQL, "", DataViewRowState.CurrentRows)
                    With Me.lvwImplementedProjects
                        Dim drv As DataRowView
                        Dim sKey As String = .Tag.ToString
                        .Items.Clear()
                        Me.ClearSelected(sKey)
                        For Each drv In odvData
                            Dim objItem As New ListViewItem
                            With objItem
                                .Text = drv.Item(Me.msDisplayField).ToString
                                .ToolTipText = drv.Item(Me.msDescriptionField).ToString
                                .Tag = drv.Item(Me.msValueField).ToString
                            End With
                            .Items.Add(objItem)
                        Next
                        ' Selecting the first project raises
                        ' lvwImplementedProjects_SelectedIndexChanged, which fills the details
                        ' grid.
                        If .Items.Count > 0 Then
                            .Items(0).Selected = True
                            Me.UpdateSelected(sKey, .Items(0).Tag)
                        End If
                    End With
                    ' Jumps straight to the solutions page and cancels the wizard's own step.
                    Me.pgeSolutions.Selected = True
                    e.Cancel = True
                End If

            End If
        Catch ex As Exception
            Dim objFrame As New StackFrame()
            Dim sText As String = "Class:   " & Me.GetType().Name & vbCrLf
            sText &= "Method:  " & objFrame.GetMethod().Name & vbCrLf
            sText &= "Message: " & ex.Message
            MsgBox(sText, MsgBoxStyle.Critical, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Finish is shown only on the solutions page and Next only elsewhere; the window title follows
    ''' the entered page.
    ''' </summary>
    Private Sub objWizard_WizardPageEnter(ByVal wp As Crownwood.DotNetMagic.Controls.WizardPage, ByVal wc As Crownwood.DotNetMagic.Controls.WizardControl) Handles objWizard.WizardPageEnter
        If Me.pgeSolutions.Selected Then
            Me.objWizard.ShowFinishButton = Crownwood.DotNetMagic.Controls.Status.Yes
            Me.objWizard.ShowNextButton = Crownwood.DotNetMagic.Controls.Status.No
        Else
            Me.objWizard.ShowFinishButton = Crownwood.DotNetMagic.Controls.Status.No
            Me.objWizard.ShowNextButton = Crownwood.DotNetMagic.Controls.Status.Yes
        End If
        Me.objWizard.Title = wp.Title
    End Sub

    ''' <summary>
    ''' Names ending in .pdf are taken relative to a Documents folder beside the executable;
    ''' anything else goes to the shell as is. Each link is opened on its own, so one that fails
    ''' shows a message and does not stop the rest.
    ''' </summary>
    Private Sub btnLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLink.Click
        Dim sLink As String
        ' mobjLinks holds the links of the projects last shown in the grid.
        For Each sLink In Me.mobjLinks
            Try
                If LCase(sLink).EndsWith(".pdf") Then
                    System.Diagnostics.Process.Start(Application.StartupPath & "\Documents\" & sLink)
                Else
                    System.Diagnostics.Process.Start(sLink)
                End If
            Catch ex As Exception
                Dim objFrame As New StackFrame()
                Dim sText As String = "Class:   " & Me.GetType().Name & vbCrLf
                sText &= "Method:  " & objFrame.GetMethod().Name & vbCrLf
                sText &= "Link: " & sLink & vbCrLf
                sText &= "Message: " & ex.Message
                MsgBox(sText, MsgBoxStyle.Critical, ex.Source)
            End Try
        Next
    End Sub

    Private Sub objWizard_FinishClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles objWizard.FinishClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' On the first two pages Cancel closes the form; on later pages it returns to the method page.
    ''' </summary>
    Private Sub objWizard_CancelClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles objWizard.CancelClick
        If Me.pgeWelcome.Selected Or Me.pgeMethod.Selected Then
            Me.Close()
        End If
        Me.pgeMethod.Selected = True
    End Sub
End Class
