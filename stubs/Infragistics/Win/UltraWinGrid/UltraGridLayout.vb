' Stand-in for Infragistics.Win.UltraWinGrid's layout model: UltraGridLayout (DisplayLayout) with its bands,
' columns, headers, override and value lists, and Save/Load of the layout to a stream (the stand-in's own form).
Imports System.Collections.ObjectModel
Imports System.IO

Namespace Infragistics.Win.UltraWinGrid

    Public Enum PropertyCategories
        All = -1
    End Enum

    Public Enum Activation
        AllowEdit = 0
        ActivateOnly = 1
        NoEdit = 2
        Disabled = 3
    End Enum

    Public Enum ColumnStyle
        [Default] = 0
        Edit = 1
        CheckBox = 3
        DropDown = 5
        DropDownList = 6
        Button = 8
    End Enum

    Public Enum ButtonDisplayStyle
        OnMouseEnter = 0
        Always = 1
        OnCellActivate = 2
        OnRowActivate = 3
    End Enum

    Public Enum CellClickAction
        [Default] = 0
        Edit = 1
        RowSelect = 2
        CellSelect = 3
        EditAndSelectText = 4
    End Enum

    Public Enum HeaderClickAction
        [Default] = 0
        [Select] = 1
        SortSingle = 2
        SortMulti = 3
    End Enum

    Public Enum RowConnectorStyle
        [Default] = 0
        None = 1
        Dotted = 2
        Dashed = 3
        Solid = 4
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem = 0
        ScrollToFill = 1
    End Enum

    Public Enum ScrollStyle
        Deferred = 0
        Immediate = 1
    End Enum

    Public Enum ViewStyleBand
        Vertical = 0
        Horizontal = 1
        OutlookGroupBy = 2
    End Enum

    Public Class UltraGridLayout
        Friend ReadOnly Grid As UltraGrid
        Public ReadOnly Property Bands As New BandsCollection(Me)
        Public ReadOnly Property AddNewBox As New AddNewBox(Me)
        Public ReadOnly Property GroupByBox As New GroupByBox()
        Public ReadOnly Property Override As New UltraGridOverride()
        Public ReadOnly Property ValueLists As New ValueListsCollection()
        ''' <summary>
        ''' Appearance and the layout settings after it are only stored here and change nothing on
        ''' screen, unlike in the library.
        ''' </summary>
        Public Property Appearance As Appearance = New Appearance()
        Public Property InterBandSpacing As Integer
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property RowConnectorColor As Color
        Public Property RowConnectorStyle As RowConnectorStyle
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property ViewStyleBand As ViewStyleBand

        Friend Sub New(grid As UltraGrid)
            Me.Grid = grid
        End Sub

        ''' <summary>The designer adds its bands here; they are the grid's bands.</summary>
        Public ReadOnly Property BandsSerializer As BandsCollection
            Get
                Return Bands
            End Get
        End Property

        Private Const Kennung As String = "UltraGridLayout-Stellvertreter/1"

        ''' <summary>Writes band 0's header lines, the click action and each column's caption, hidden, alignments,
        ''' position and width.</summary>
        Public Sub Save(stream As Stream, Optional propertyCategories As PropertyCategories = PropertyCategories.All)
            Dim band = Bands(0)
            Dim w As New BinaryWriter(stream, Text.Encoding.UTF8)
            w.Write(Kennung)
            w.Write(band.ColHeaderLines)
            w.Write(CInt(Override.CellClickAction))
            w.Write(band.Columns.Count)
            Dim reihe = band.Columns.Cast(Of UltraGridColumn)().OrderBy(Function(c) c.Header.VisiblePosition).ToList()
            For Each c As UltraGridColumn In band.Columns
                w.Write(c.Key)
                w.Write(c.Header.Caption)
                w.Write(c.Hidden)
                w.Write(CInt(c.CellAppearance.TextHAlign))
                w.Write(CInt(c.Header.Appearance.TextHAlign))
                w.Write(reihe.IndexOf(c))
                w.Write(c.Width)
            Next
            w.Flush()
        End Sub

        ''' <summary>Applies a saved layout by column key; keys not in band 0 are skipped, and bytes not written by
        ''' Save (another program's layout) leave the grid as it is.</summary>
        Public Sub Load(stream As Stream, Optional propertyCategories As PropertyCategories = PropertyCategories.All)
            Dim zeilen As Integer, klick As Integer
            Dim spalten As New List(Of Object())
            Try
                Dim r As New BinaryReader(stream, Text.Encoding.UTF8)
                If r.ReadString() <> Kennung Then Return
                zeilen = r.ReadInt32()
                klick = r.ReadInt32()
                For i = 1 To r.ReadInt32()
                    spalten.Add(New Object() {r.ReadString(), r.ReadString(), r.ReadBoolean(), r.ReadInt32(), r.ReadInt32(), r.ReadInt32(), r.ReadInt32()})
                Next
            Catch ex As Exception
                Return
            End Try
            Dim band = Bands(0)
            ' The shown columns are built anew in the loaded order.
            For Each c As UltraGridColumn In band.Columns
                c.Festhalten()
            Next
            Dim reihe As List(Of UltraGridColumn) = Nothing
            Grid.Intern(Sub()
                            band.ColHeaderLines = zeilen
                            Override.CellClickAction = CType(klick, CellClickAction)
                            Dim geladen As New List(Of UltraGridColumn)
                            For Each s In spalten.OrderBy(Function(x) CInt(x(5)))
                                If Not band.Columns.Exists(CStr(s(0))) Then Continue For
                                Dim c = band.Columns(CStr(s(0)))
                                c.Header.Caption = CStr(s(1))
                                c.Hidden = CBool(s(2))
                                c.CellAppearance.TextHAlign = CType(s(3), HAlign)
                                c.Header.Appearance.TextHAlign = CType(s(4), HAlign)
                                c.Width = CInt(s(6))
                                geladen.Add(c)
                            Next
                            ' Loaded columns in their saved order, the others after them.
                            reihe = geladen.Concat(band.Columns.Cast(Of UltraGridColumn)().Except(geladen).OrderBy(Function(c) c.Header.VisiblePosition)).ToList()
                        End Sub)
            Grid.Spaltenfolge(reihe)
        End Sub
    End Class

    Public Class AddNewBox
        Private ReadOnly layout As UltraGridLayout
        Private _hidden As Boolean = True
        Public Property Prompt As String = ""

        Friend Sub New(layout As UltraGridLayout)
            Me.layout = layout
        End Sub

        Public Property Hidden As Boolean
            Get
                Return _hidden
            End Get
            Set(value As Boolean)
                _hidden = value
                layout.Grid.NeuBoxZeigen()
            End Set
        End Property
    End Class

    Public Class GroupByBox
        ''' <summary>
        ''' Only stored here; no group-by area is ever shown, while the library shows one unless it
        ''' is hidden.
        ''' </summary>
        Public Property Hidden As Boolean
    End Class

    ''' <summary>
    ''' Of these only CellClickAction is used, and only by Save and Load; the rest are stored
    ''' without effect, whereas the library applies them to the grid's rows, cells and headers.
    ''' </summary>
    Public Class UltraGridOverride
        Public Property BorderStyleHeader As UIElementBorderStyle
        Public Property BorderStyleRowSelector As UIElementBorderStyle
        Public Property CardAreaAppearance As Appearance = New Appearance()
        Public Property CellAppearance As Appearance = New Appearance()
        Public Property CellClickAction As CellClickAction
        Public Property HeaderAppearance As Appearance = New Appearance()
        Public Property HeaderClickAction As HeaderClickAction
        Public Property RowAppearance As Appearance = New Appearance()
        Public Property RowSelectorAppearance As Appearance = New Appearance()
        Public Property RowSelectorWidth As Integer
        Public Property RowSpacingAfter As Integer
        Public Property RowSpacingBefore As Integer
        Public Property SelectedRowAppearance As Appearance = New Appearance()
    End Class

    Public Class ValueListsCollection
        Inherits Collection(Of ValueList)

        Public Sub AddRange(listen As ValueList())
            For Each l In listen
                Add(l)
            Next
        End Sub
    End Class

    Public Class BandsCollection
        Inherits Collection(Of UltraGridBand)
        Private ReadOnly layout As UltraGridLayout

        Friend Sub New(layout As UltraGridLayout)
            Me.layout = layout
        End Sub

        ''' <summary>Band 0 exists once asked for (the grid's single band).</summary>
        Default Public Shadows ReadOnly Property Item(index As Integer) As UltraGridBand
            Get
                If index = 0 AndAlso Count = 0 Then Add(New UltraGridBand("", -1))
                Return MyBase.Item(index)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As UltraGridBand)
            item.Layout = layout
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class UltraGridBand
        Friend Layout As UltraGridLayout
        Private _colHeaderLines As Integer = 1
        Public Property Key As String
        Public ReadOnly Property Columns As New ColumnsCollection(Me)
        Public Property AddButtonCaption As String
        ''' <summary>
        ''' Only stored here; the add-new box shows no tool tip.
        ''' </summary>
        Public Property AddButtonToolTipText As String

        ''' <summary>
        ''' parentIndex is ignored here, as only one band is shown.
        ''' </summary>
        Public Sub New(key As String, parentIndex As Integer)
            Me.Key = key
        End Sub

        Public Property ColHeaderLines As Integer
            Get
                Return _colHeaderLines
            End Get
            Set(value As Integer)
                _colHeaderLines = Math.Max(1, value)
                If Layout IsNot Nothing Then Layout.Grid.KopfHoehe()
            End Set
        End Property
    End Class

    Public Class ColumnsCollection
        Implements IEnumerable
        Friend ReadOnly Band As UltraGridBand
        Private ReadOnly liste As New List(Of UltraGridColumn)

        Friend Sub New(band As UltraGridBand)
            Me.Band = band
        End Sub

        ''' <summary>The column with this key, ignoring case; a key not there throws.</summary>
        Default Public ReadOnly Property Item(key As String) As UltraGridColumn
            Get
                Dim c = Suchen(key)
                If c Is Nothing Then Throw New ArgumentException("Key not found: " & key, NameOf(key))
                Return c
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraGridColumn
            Get
                Return liste(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return liste.Count
            End Get
        End Property

        Public Function Exists(key As String) As Boolean
            Return Suchen(key) IsNot Nothing
        End Function

        Friend Function Suchen(key As String) As UltraGridColumn
            Return liste.Find(Function(c) String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Sub AddRange(spalten As Object())
            For Each s As UltraGridColumn In spalten
                Hinzufuegen(s)
            Next
        End Sub

        Friend Sub Hinzufuegen(spalte As UltraGridColumn)
            spalte.Band = Band
            If spalte.Header.VisiblePosition < 0 Then spalte.Header.VisiblePosition = liste.Count
            liste.Add(spalte)
        End Sub

        Friend Sub Entfernen(spalte As UltraGridColumn)
            liste.Remove(spalte)
        End Sub

        Public Function GetEnumerator() As ColumnEnumerator
            Return New ColumnEnumerator(liste.ToArray())
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class ColumnEnumerator
        Implements IEnumerator
        Private ReadOnly spalten As UltraGridColumn()
        Private index As Integer = -1

        Friend Sub New(spalten As UltraGridColumn())
            Me.spalten = spalten
        End Sub

        Public ReadOnly Property Current As UltraGridColumn
            Get
                Return spalten(index)
            End Get
        End Property

        Private ReadOnly Property Current1 As Object Implements IEnumerator.Current
            Get
                Return Current
            End Get
        End Property

        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            index += 1
            Return index < spalten.Length
        End Function

        Public Sub Reset() Implements IEnumerator.Reset
            index = -1
        End Sub
    End Class

    Public Class UltraGridColumn
        Friend Band As UltraGridBand
        ''' <summary>The DataGridView column showing this column while the grid is bound.</summary>
        Friend Spalte As DataGridViewColumn
        Friend ReadOnly Ungebunden As Boolean
        Friend AusDaten As Boolean
        Friend ReadOnly ValueListId As Integer
        Private _hidden As Boolean
        Private _width As Integer = 100
        Private _activation As Activation
        Public ReadOnly Property Key As String
        Public Property DataType As Type = GetType(String)
        Public ReadOnly Property Header As ColumnHeader
        Public Property CellAppearance As Appearance = New Appearance()
        ''' <summary>
        ''' CellButtonAppearance is only stored here and does not style the cell buttons as in the
        ''' library.
        ''' </summary>
        Public Property CellButtonAppearance As Appearance = New Appearance()
        ''' <summary>
        ''' Only Button changes how a column is shown here; a CheckBox style on a column whose
        ''' DataType is not Boolean still shows text, unlike in the library.
        ''' </summary>
        Public Property Style As ColumnStyle
        Public Property ButtonDisplayStyle As ButtonDisplayStyle
        Public Property MinWidth As Integer
        Public Property NullText As String = ""
        Public Property ValueList As ValueList

        Public Sub New(key As String)
            Me.New(key, -1, 0)
        End Sub

        Public Sub New(key As String, unboundIndex As Integer)
            Me.New(key, unboundIndex, 0)
        End Sub

        Public Sub New(key As String, unboundIndex As Integer, valueListId As Integer)
            Me.Key = key
            Ungebunden = unboundIndex >= 0
            Me.ValueListId = valueListId
            Header = New ColumnHeader(Me)
        End Sub

        Public Property Hidden As Boolean
            Get
                Return _hidden
            End Get
            Set(value As Boolean)
                _hidden = value
                If Spalte IsNot Nothing Then Spalte.Visible = Not value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return If(Spalte IsNot Nothing, Spalte.Width, _width)
            End Get
            Set(value As Integer)
                _width = value
                If Spalte IsNot Nothing Then Spalte.Width = Math.Max(value, Spalte.MinimumWidth)
            End Set
        End Property

        ''' <summary>Disabled (and NoEdit) make the column's cells read-only.</summary>
        Public Property CellActivation As Activation
            Get
                Return _activation
            End Get
            Set(value As Activation)
                _activation = value
                If Spalte IsNot Nothing Then Spalte.ReadOnly = value <> Activation.AllowEdit
            End Set
        End Property

        ''' <summary>Keeps what the user changed on the shown column (width, position) before it is rebuilt.</summary>
        Friend Sub Festhalten()
            If Spalte Is Nothing Then Return
            _width = Spalte.Width
            Header.VisiblePosition = Spalte.DisplayIndex
            Spalte = Nothing
        End Sub
    End Class

    Public Class ColumnHeader
        Private ReadOnly spalte As UltraGridColumn
        Private _caption As String
        Private _position As Integer = -1
        Public Property Editor As Object
        Public Property Appearance As Appearance = New Appearance()

        Friend Sub New(spalte As UltraGridColumn)
            Me.spalte = spalte
        End Sub

        Public ReadOnly Property Column As UltraGridColumn
            Get
                Return spalte
            End Get
        End Property

        ''' <summary>The header text; the column's key until one is set.</summary>
        Public Property Caption As String
            Get
                Return If(_caption, spalte.Key)
            End Get
            Set(value As String)
                _caption = value
                If spalte.Spalte IsNot Nothing Then spalte.Spalte.HeaderText = Caption
            End Set
        End Property

        Public Property VisiblePosition As Integer
            Get
                Return If(spalte.Spalte IsNot Nothing, spalte.Spalte.DisplayIndex, _position)
            End Get
            Set(value As Integer)
                _position = value
                If spalte.Spalte IsNot Nothing AndAlso spalte.Spalte.DataGridView IsNot Nothing Then
                    spalte.Spalte.DisplayIndex = Math.Min(Math.Max(value, 0), spalte.Spalte.DataGridView.Columns.Count - 1)
                End If
            End Set
        End Property
    End Class

End Namespace
