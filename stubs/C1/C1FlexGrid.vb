' Stand-in for the C1FlexGrid control of the ComponentOne library, which no registry here serves: a
' grid of text cells, built on Windows Forms' DataGridView, with the members that LCIAT uses.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace C1.Win.C1FlexGrid

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly mdgvGrid As New DataGridView
        Private ReadOnly mobjRows As RowCollection
        Private ReadOnly mobjStyles As New Dictionary(Of String, CellStyle)
        Private msColumnInfo As String = ""
        Private mbExtendLastCol As Boolean

        Public Sub New()
            With Me.mdgvGrid
                .Dock = DockStyle.Fill
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersVisible = False
            End With
            Me.Controls.Add(Me.mdgvGrid)
            Me.mobjRows = New RowCollection(Me.mdgvGrid)
            Me.mobjStyles.Add("Normal", New CellStyle(Me.mdgvGrid.DefaultCellStyle))
        End Sub

        Public Property AllowEditing() As Boolean
            Get
                Return Not Me.mdgvGrid.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                Me.mdgvGrid.ReadOnly = Not value
            End Set
        End Property

        ''' <summary>The leading number is the column count; "Columns:0{Width:150;}" sets a width.</summary>
        Public Property ColumnInfo() As String
            Get
                Return Me.msColumnInfo
            End Get
            Set(ByVal value As String)
                Me.msColumnInfo = value
                Me.mdgvGrid.ColumnCount = CInt(value.Split(","c)(0))
                For Each objMatch As Match In Regex.Matches(value, "(\d+)\{Width:(\d+);")
                    Me.mdgvGrid.Columns(CInt(objMatch.Groups(1).Value)).Width = CInt(objMatch.Groups(2).Value)
                Next
                Me.ExtendLastCol = Me.mbExtendLastCol
            End Set
        End Property

        ''' <summary>The last column fills the width that the others leave.</summary>
        Public Property ExtendLastCol() As Boolean
            Get
                Return Me.mbExtendLastCol
            End Get
            Set(ByVal value As Boolean)
                Me.mbExtendLastCol = value
                If Me.mdgvGrid.ColumnCount > 0 Then
                    Me.mdgvGrid.Columns(Me.mdgvGrid.ColumnCount - 1).AutoSizeMode = If(value, DataGridViewAutoSizeColumnMode.Fill, DataGridViewAutoSizeColumnMode.NotSet)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Kept as text and never applied to Styles here, unlike C1FlexGrid, where setting
        ''' StyleInfo defines the styles that the string describes.
        ''' </summary>
        Public Property StyleInfo() As String = ""

        Public ReadOnly Property Rows() As RowCollection
            Get
                Return Me.mobjRows
            End Get
        End Property

        Public ReadOnly Property Styles() As Dictionary(Of String, CellStyle)
            Get
                Return Me.mobjStyles
            End Get
        End Property

        ''' <summary>
        ''' Row 0 here is the first row under the column header, and Rows.Count leaves the header
        ''' out. This is unlike C1FlexGrid, whose row indices and row count include the fixed rows.
        ''' </summary>
        Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Return Me.mdgvGrid.Rows(row).Cells(col).Value
            End Get
            Set(ByVal value As Object)
                Me.mdgvGrid.Rows(row).Cells(col).Value = value
            End Set
        End Property

        ''' <summary>Makes the row tall enough for the text of its cells, wrapped to their widths.</summary>
        Public Sub AutoSizeRow(ByVal row As Integer)
            ' DataGridView's own sizing fits one line; under Mono it is also what shows a first row's height.
            Me.mdgvGrid.AutoResizeRow(row, DataGridViewAutoSizeRowMode.AllCells)
            Dim objFlags As TextFormatFlags = TextFormatFlags.TextBoxControl
            If Me.mobjStyles("Normal").WordWrap Then objFlags = objFlags Or TextFormatFlags.WordBreak
            Dim objRow As DataGridViewRow = Me.mdgvGrid.Rows(row)
            For Each objCell As DataGridViewCell In objRow.Cells
                Dim objSize As Size = TextRenderer.MeasureText(CStr(objCell.Value), Me.Font, New Size(objCell.OwningColumn.Width - 4, 0), objFlags)
                objRow.Height = Math.Max(objRow.Height, objSize.Height + 4)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RowCollection
        Private ReadOnly mdgvGrid As DataGridView

        Friend Sub New(ByVal grid As DataGridView)
            Me.mdgvGrid = grid
        End Sub

        ''' <summary>Setting it adds blank rows at the end or drops rows from the end.</summary>
        Public Property Count() As Integer
            Get
                Return Me.mdgvGrid.RowCount
            End Get
            Set(ByVal value As Integer)
                Me.mdgvGrid.RowCount = value
            End Set
        End Property

        ''' <summary>The number of header rows: 0 shows none.</summary>
        Public Property Fixed() As Integer
            Get
                ' Any value above 0 shows a single header row and reads back as 1. This is unlike
                ' C1FlexGrid, where Fixed holds the number of fixed rows that was set.
                Return If(Me.mdgvGrid.ColumnHeadersVisible, 1, 0)
            End Get
            Set(ByVal value As Integer)
                Me.mdgvGrid.ColumnHeadersVisible = value > 0
            End Set
        End Property

        ''' <summary>The height of a row.</summary>
        Public Property DefaultSize() As Integer
            Get
                Return Me.mdgvGrid.RowTemplate.Height
            End Get
            Set(ByVal value As Integer)
                Me.mdgvGrid.RowTemplate.Height = value
            End Set
        End Property
    End Class

    Public Class CellStyle
        Private ReadOnly mobjStyle As DataGridViewCellStyle

        Friend Sub New(ByVal style As DataGridViewCellStyle)
            Me.mobjStyle = style
        End Sub

        Public Property WordWrap() As Boolean
            Get
                Return Me.mobjStyle.WrapMode = DataGridViewTriState.True
            End Get
            Set(ByVal value As Boolean)
                Me.mobjStyle.WrapMode = If(value, DataGridViewTriState.True, DataGridViewTriState.False)
            End Set
        End Property
    End Class

End Namespace
