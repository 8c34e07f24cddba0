' Stand-in for TenTec.Windows.iGridLib, a commercial grid control that no package registry
' serves. Only the members the program calls; a DataGridView inside shows the columns and
' the visible rows, each row in its BackColor.
Imports System.ComponentModel

Namespace TenTec.Windows.iGridLib

    Public Class iGrid
        Inherits UserControl
        Implements ISupportInitialize

        Friend ReadOnly View As New DataGridView
        Private ReadOnly m_Cols As iGColCollection
        Private ReadOnly m_Rows As iGRowCollection
        Private ReadOnly m_DefaultCol As New iGColPattern
        Private ReadOnly m_Header As New iGHeader(Me)
        Private ReadOnly m_RowTextCol As New iGColPattern

        Public Sub New()
            m_Cols = New iGColCollection(Me)
            m_Rows = New iGRowCollection(Me)
            With View
                .Dock = DockStyle.Fill
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
            End With
            Controls.Add(View)
        End Sub

        Public ReadOnly Property Cols As iGColCollection
            Get
                Return m_Cols
            End Get
        End Property

        Public ReadOnly Property Rows As iGRowCollection
            Get
                Return m_Rows
            End Get
        End Property

        ''' <summary>
        ''' The stub only holds DefaultCol; Cols.Add and AddRange never read it. In iGrid it is the
        ''' pattern that newly added columns take their settings from.
        ''' </summary>
        Public ReadOnly Property DefaultCol As iGColPattern
            Get
                Return m_DefaultCol
            End Get
        End Property

        Public ReadOnly Property Header As iGHeader
            Get
                Return m_Header
            End Get
        End Property

        Public ReadOnly Property RowTextCol As iGColPattern
            Get
                Return m_RowTextCol
            End Get
        End Property

        Public Property ImageList As ImageList

        Public Property [ReadOnly] As Boolean
            Get
                Return View.ReadOnly
            End Get
            Set(value As Boolean)
                View.ReadOnly = value
            End Set
        End Property

        ''' <summary>col is a column key (String) or a column index.</summary>
        Public ReadOnly Property Cells(row As Integer, col As Object) As iGCell
            Get
                Return m_Rows(row).Cells(col)
            End Get
        End Property

        ''' <summary>The row the user has selected, or Nothing.</summary>
        Public ReadOnly Property CurRow As iGRow
            Get
                If View.CurrentRow Is Nothing Then Return Nothing
                Return New iGRow(View.CurrentRow)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class iGHeader
        Private ReadOnly m_Grid As iGrid

        Friend Sub New(grid As iGrid)
            m_Grid = grid
        End Sub

        Public Property Height As Integer
            Get
                Return m_Grid.View.ColumnHeadersHeight
            End Get
            Set(value As Integer)
                m_Grid.View.ColumnHeadersHeight = value
            End Set
        End Property
    End Class

    Public Class iGCellStyle
        Public Sub New(isDefault As Boolean)
        End Sub
    End Class

    Public Class iGColHdrStyle
        Public Sub New(isDefault As Boolean)
        End Sub
    End Class

    Public Class iGColPattern
        Public Property CellStyle As iGCellStyle
        Public Property ColHdrStyle As iGColHdrStyle
        Public Property Text As String
        Public Property Width As Integer = 100
    End Class

    Public Class iGColCollection
        Private ReadOnly m_Grid As iGrid

        Friend Sub New(grid As iGrid)
            m_Grid = grid
        End Sub

        Public Sub Add(key As String, text As String, width As Integer)
            Dim col = New DataGridViewTextBoxColumn With {.Name = key, .HeaderText = text, .Width = width, .SortMode = DataGridViewColumnSortMode.NotSortable}
            m_Grid.View.Columns.Add(col)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As iGCol
            Get
                Return New iGCol(m_Grid.View.Columns(index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_Grid.View.Columns.Count
            End Get
        End Property

        ''' <summary>
        ''' Here a pattern gives only its Text and Width, so its CellStyle and ColHdrStyle have no
        ''' effect. In iGrid the pattern's styles are applied to the columns it adds.
        ''' </summary>
        Public Sub AddRange(patterns As iGColPattern())
            For Each p In patterns
                Add("", p.Text, p.Width)
            Next
        End Sub

        Public Sub Clear()
            m_Grid.View.Rows.Clear()
            m_Grid.View.Columns.Clear()
        End Sub
    End Class

    Public Class iGCol
        Private ReadOnly m_Col As DataGridViewColumn

        Friend Sub New(col As DataGridViewColumn)
            m_Col = col
        End Sub

        ''' <summary>
        ''' Text and Width can only be read in this stub; in iGrid they can be set on a column as
        ''' well.
        ''' </summary>
        Public ReadOnly Property Text As String
            Get
                Return m_Col.HeaderText
            End Get
        End Property

        Public ReadOnly Property Width As Integer
            Get
                Return m_Col.Width
            End Get
        End Property
    End Class

    Public Class iGRowCollection
        Private ReadOnly m_Grid As iGrid

        Friend Sub New(grid As iGrid)
            m_Grid = grid
        End Sub

        ''' <summary>Adds an empty row at the end and returns it.</summary>
        Public Function Add() As iGRow
            Return Item(m_Grid.View.Rows.Add())
        End Function

        Default Public ReadOnly Property Item(index As Integer) As iGRow
            Get
                Return New iGRow(m_Grid.View.Rows(index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_Grid.View.Rows.Count
            End Get
        End Property

        Public Sub Clear()
            m_Grid.View.Rows.Clear()
        End Sub

        Public Sub RemoveAt(index As Integer)
            m_Grid.View.Rows.RemoveAt(index)
        End Sub
    End Class

    ''' <summary>A view of one grid row; every property reads and writes the row itself.</summary>
    Public Class iGRow
        Private ReadOnly m_Row As DataGridViewRow

        Friend Sub New(row As DataGridViewRow)
            m_Row = row
        End Sub

        Public ReadOnly Property Cells As iGRowCellCollection
            Get
                Return New iGRowCellCollection(m_Row)
            End Get
        End Property

        Public Property Tag As Object
            Get
                Return m_Row.Tag
            End Get
            Set(value As Object)
                m_Row.Tag = value
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return m_Row.DefaultCellStyle.BackColor
            End Get
            Set(value As Color)
                m_Row.DefaultCellStyle.BackColor = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Row.Visible
            End Get
            Set(value As Boolean)
                ' The grid cannot hide the row that holds its current cell.
                Dim grid = m_Row.DataGridView
                If Not value AndAlso grid.CurrentRow Is m_Row Then grid.CurrentCell = Nothing
                m_Row.Visible = value
            End Set
        End Property
    End Class

    Public Class iGRowCellCollection
        Private ReadOnly m_Row As DataGridViewRow

        Friend Sub New(row As DataGridViewRow)
            m_Row = row
        End Sub

        ''' <summary>col is a column key (String) or a column index.</summary>
        Default Public ReadOnly Property Item(col As Object) As iGCell
            Get
                If TypeOf col Is String Then Return New iGCell(m_Row.Cells(CStr(col)))
                Return New iGCell(m_Row.Cells(CInt(col)))
            End Get
        End Property
    End Class

    Public Class iGCell
        Private ReadOnly m_Cell As DataGridViewCell

        Friend Sub New(cell As DataGridViewCell)
            m_Cell = cell
        End Sub

        Public Property Value As Object
            Get
                Return m_Cell.Value
            End Get
            Set(value As Object)
                m_Cell.Value = value
            End Set
        End Property

        ''' <summary>Kept with the cell; the grid's art is a blank placeholder, so no image is drawn.</summary>
        Public Property ImageIndex As Integer
            Get
                Return If(m_Cell.Tag Is Nothing, -1, CInt(m_Cell.Tag))
            End Get
            Set(value As Integer)
                m_Cell.Tag = value
            End Set
        End Property
    End Class

End Namespace
