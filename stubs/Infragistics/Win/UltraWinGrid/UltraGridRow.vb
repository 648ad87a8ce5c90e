' Stand-in for Infragistics.Win.UltraWinGrid's rows and cells (UltraGridRow, UltraGridCell) and the grid's
' event arguments. A row is a row of the bound DataTable; a cell reads and writes it (unbound cells keep their
' value in the grid).
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraGridRow
        Friend ReadOnly Grid As UltraGrid
        Public ReadOnly Property ListObject As DataRow

        Friend Sub New(grid As UltraGrid, zeile As DataRow)
            Me.Grid = grid
            ListObject = zeile
        End Sub

        Public ReadOnly Property Band As UltraGridBand
            Get
                ' Always the first band, so a row of a child band reports the root band here,
                ' unlike Infragistics, where each row returns the band it belongs to.
                Return Grid.DisplayLayout.Bands(0)
            End Get
        End Property

        Public ReadOnly Property Cells As New CellsCollection(Me)

        ''' <summary>The value of a cell, by column or key.</summary>
        Public Function GetCellValue(column As Object) As Object
            Dim spalte = TryCast(column, UltraGridColumn)
            Return Cells(If(spalte IsNot Nothing, spalte.Key, CStr(column))).Value
        End Function

        Public ReadOnly Property Index As Integer
            Get
                Return Grid.ZeilenIndex(ListObject)
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return Index >= 0 AndAlso Grid.Tabelle.Rows(Index).Selected
            End Get
            Set(value As Boolean)
                If Index >= 0 Then Grid.Tabelle.Rows(Index).Selected = value
            End Set
        End Property
    End Class

    Public Class CellsCollection
        Private ReadOnly zeile As UltraGridRow

        Friend Sub New(zeile As UltraGridRow)
            Me.zeile = zeile
        End Sub

        ''' <summary>
        ''' Only a key indexer; the Infragistics cells collection can also be indexed by position or
        ''' by column.
        ''' </summary>
        Default Public ReadOnly Property Item(key As String) As UltraGridCell
            Get
                Return New UltraGridCell(zeile, zeile.Band.Columns(key))
            End Get
        End Property
    End Class

    Public Class UltraGridCell
        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property Column As UltraGridColumn

        Friend Sub New(zeile As UltraGridRow, spalte As UltraGridColumn)
            Row = zeile
            Column = spalte
        End Sub

        ''' <summary>The cell's own appearance (its BackColor is drawn over the column's).</summary>
        Public ReadOnly Property Appearance As Appearance
            Get
                Return Row.Grid.ZellAussehen(Row.ListObject, Column.Key)
            End Get
        End Property

        Public Property Value As Object
            Get
                If Column.Ungebunden Then Return Row.Grid.UngebundenerWert(Row.ListObject, Column.Key)
                Return Row.ListObject(Column.Key)
            End Get
            Set(value As Object)
                If Column.Ungebunden Then
                    Row.Grid.UngebundenerWert(Row.ListObject, Column.Key) = value
                Else
                    Row.ListObject(Column.Key) = If(value, DBNull.Value)
                End If
                Dim dgvZelle = Zelle()
                If dgvZelle IsNot Nothing Then Row.Grid.Tabelle.InvalidateCell(dgvZelle)
            End Set
        End Property

        ''' <summary>The text shown: while the cell is being edited, the editor's text.</summary>
        Public ReadOnly Property Text As String
            Get
                Dim dgvZelle = Zelle()
                Dim t As Object
                If dgvZelle Is Nothing Then
                    t = Value
                ElseIf dgvZelle Is Row.Grid.Tabelle.CurrentCell Then
                    t = dgvZelle.EditedFormattedValue
                Else
                    t = dgvZelle.FormattedValue
                End If
                Return If(t Is Nothing OrElse TypeOf t Is DBNull, "", t.ToString())
            End Get
        End Property

        Friend Function Zelle() As DataGridViewCell
            Dim i = Row.Index
            If i < 0 OrElse Column.Spalte Is Nothing OrElse Column.Spalte.Index < 0 Then Return Nothing
            Return Row.Grid.Tabelle.Rows(i).Cells(Column.Spalte.Index)
        End Function
    End Class

    Public Class InitializeRowEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property ReInitialize As Boolean

        Public Sub New(row As UltraGridRow, reInitialize As Boolean)
            Me.Row = row
            Me.ReInitialize = reInitialize
        End Sub
    End Class

    Public Class CellEventArgs
        Inherits EventArgs
        Public ReadOnly Property Cell As UltraGridCell

        Public Sub New(cell As UltraGridCell)
            Me.Cell = cell
        End Sub
    End Class

    Public Class RowEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As UltraGridRow

        Public Sub New(row As UltraGridRow)
            Me.Row = row
        End Sub
    End Class

    Public Class BeforeRowInsertEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property Band As UltraGridBand
        Public ReadOnly Property ParentRow As UltraGridRow

        Public Sub New(band As UltraGridBand, parentRow As UltraGridRow)
            Me.Band = band
            Me.ParentRow = parentRow
        End Sub
    End Class

    Public Enum PosChanged
        Moved = 0
        Swapped = 1
        Sized = 2
    End Enum

    Public Class AfterColPosChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PosChanged As PosChanged

        Public Sub New(posChanged As PosChanged)
            Me.PosChanged = posChanged
        End Sub
    End Class

End Namespace
