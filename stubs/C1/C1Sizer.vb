' Stand-in for the C1Sizer control of the ComponentOne library, which no registry here serves: a
' container that keeps its children in a grid of rows and columns sized in percentages of its
' height and width, with a 4-pixel border and 4-pixel gaps, as the window is resized.
Imports System.ComponentModel
Imports System.Globalization

Namespace C1.Win.C1Sizer

    Public Class C1Sizer
        Inherits Panel
        Implements ISupportInitialize

        ' The border round the grid and the gap between its cells.
        Private Const Gap As Integer = 4
        Private msGridDefinition As String = ""
        Private mdRows As Double() = {}
        Private mdColumns As Double() = {}
        ' Each child's first row, last row, first column and last column.
        Private ReadOnly mobjCells As New Dictionary(Of Control, Integer())

        ''' <summary>The rows, a tab, then the columns: each a list of "size:flag:flag;" entries.</summary>
        Public Property GridDefinition() As String
            Get
                Return Me.msGridDefinition
            End Get
            Set(ByVal value As String)
                Me.msGridDefinition = value
                Dim sParts As String() = value.Split(ControlChars.Tab)
                Me.mdRows = Sizes(sParts(0))
                Me.mdColumns = Sizes(sParts(1))
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' The sizes and gaps fill the sizer exactly at the designer's size, so that size follows
        ''' from the grid; each child keeps the cells that its designer bounds cover there.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Dim dRowEdges As Double() = Edges(Me.mdRows, DesignLength(Me.mdRows))
            Dim dColumnEdges As Double() = Edges(Me.mdColumns, DesignLength(Me.mdColumns))
            For Each ctlChild As Control In Me.Controls
                Me.mobjCells(ctlChild) = New Integer() {Nearest(dRowEdges, ctlChild.Top, 0), Nearest(dRowEdges, ctlChild.Bottom, 1), _
                    Nearest(dColumnEdges, ctlChild.Left, 0), Nearest(dColumnEdges, ctlChild.Right, 1)}
            Next
            Me.PerformLayout()
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim dRowEdges As Double() = Edges(Me.mdRows, Me.Height)
            Dim dColumnEdges As Double() = Edges(Me.mdColumns, Me.Width)
            For Each objChild As KeyValuePair(Of Control, Integer()) In Me.mobjCells
                Dim iCells As Integer() = objChild.Value
                Dim iTop As Integer = CInt(dRowEdges(2 * iCells(0)))
                Dim iLeft As Integer = CInt(dColumnEdges(2 * iCells(2)))
                objChild.Key.SetBounds(iLeft, iTop, CInt(dColumnEdges(2 * iCells(3) + 1)) - iLeft, CInt(dRowEdges(2 * iCells(1) + 1)) - iTop)
            Next
        End Sub

        Private Shared Function Sizes(ByVal sList As String) As Double()
            Dim dSizes As New List(Of Double)
            For Each sEntry As String In sList.Split(";"c)
                If sEntry <> "" Then dSizes.Add(Double.Parse(sEntry.Split(":"c)(0), CultureInfo.InvariantCulture))
            Next
            Return dSizes.ToArray()
        End Function

        ' The length at which the cells and gaps add up to the whole.
        Private Shared Function DesignLength(ByVal dSizes As Double()) As Double
            Dim dTotal As Double = 0
            For Each dSize As Double In dSizes
                dTotal += dSize
            Next
            Return Gap * (dSizes.Length + 1) / (1 - dTotal / 100)
        End Function

        ' The start and end of each cell along a side of the given length: start0, end0, start1, ...
        Private Shared Function Edges(ByVal dSizes As Double(), ByVal dLength As Double) As Double()
            Dim dEdges(2 * dSizes.Length - 1) As Double
            Dim dPosition As Double = Gap
            For iIndex As Integer = 0 To dSizes.Length - 1
                dEdges(2 * iIndex) = dPosition
                dPosition += dSizes(iIndex) * dLength / 100
                dEdges(2 * iIndex + 1) = dPosition
                dPosition += Gap
            Next
            Return dEdges
        End Function

        ' The cell whose start (iSide 0) or end (iSide 1) lies nearest to the position.
        Private Shared Function Nearest(ByVal dEdges As Double(), ByVal iPosition As Integer, ByVal iSide As Integer) As Integer
            Dim iBest As Integer = 0
            For iIndex As Integer = 1 To dEdges.Length \ 2 - 1
                If Math.Abs(dEdges(2 * iIndex + iSide) - iPosition) < Math.Abs(dEdges(2 * iBest + iSide) - iPosition) Then iBest = iIndex
            Next
            Return iBest
        End Function
    End Class

End Namespace
