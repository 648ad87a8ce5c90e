' Stand-in for Infragistics.Win.UltraWinGrid.UltraGrid: a DataGridView showing band 0 of its DataSource (a
' DataTable, or a DataSet's first table) with the band's columns (text, check box, drop-down list over a ValueList,
' button), an add-new box, and the grid events the callers handle.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraGrid
        Inherits UserControl
        Implements ISupportInitialize

        Public Event InitializeRow(sender As Object, e As InitializeRowEventArgs)
        Public Event ClickCellButton(sender As Object, e As CellEventArgs)
        Public Event CellChange(sender As Object, e As CellEventArgs)
        Public Event BeforeRowActivate(sender As Object, e As RowEventArgs)
        Public Event AfterColPosChanged(sender As Object, e As AfterColPosChangedEventArgs)
        Public Event BeforeRowInsert(sender As Object, e As BeforeRowInsertEventArgs)
        Public Event AfterRowInsert(sender As Object, e As RowEventArgs)

        Friend ReadOnly Tabelle As New DataGridView()
        Private ReadOnly neuBox As New FlowLayoutPanel()
        Private ReadOnly neuText As New Label()
        Private ReadOnly neuKnopf As New Button()
        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Private _dataSource As Object
        Private gebunden As DataTable
        Private initialisierung As Boolean
        Private internTiefe As Integer
        Private positionGemeldet As Boolean
        Private neueZeileLaeuft As Boolean
        Private aktiveZeile As DataRow
        Private ausrichtungen As String
        Private editor As Control
        Private gezogeneSpalte As Integer = -1
        Private ReadOnly ungebunden As New Dictionary(Of DataRow, Dictionary(Of String, Object))
        Private ReadOnly aussehen As New Dictionary(Of DataRow, Dictionary(Of String, Appearance))

        Public Sub New()
            DisplayLayout = New UltraGridLayout(Me)
            With Tabelle
                .Dock = DockStyle.Fill
                .AutoGenerateColumns = False
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersWidth = 25
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .BackgroundColor = SystemColors.Window
            End With
            neuBox.Dock = DockStyle.Bottom
            neuBox.AutoSize = True
            neuText.AutoSize = True
            neuText.Anchor = AnchorStyles.Left
            neuKnopf.AutoSize = True
            neuBox.Controls.AddRange(New Control() {neuText, neuKnopf})
            neuBox.Visible = False
            Controls.Add(Tabelle)
            Controls.Add(neuBox)
            AddHandler Tabelle.CellFormatting, AddressOf Formatieren
            AddHandler Tabelle.CellPainting, AddressOf KopfZeichnen
            ' Data errors are dropped silently here; the library's grid reports them through its
            ' Error event and shows a message by default.
            AddHandler Tabelle.DataError, Sub(s, e) e.ThrowException = False
            AddHandler Tabelle.CellContentClick, AddressOf KnopfGeklickt
            AddHandler Tabelle.RowEnter, AddressOf ZeileBetreten
            AddHandler Tabelle.EditingControlShowing, AddressOf EditorGezeigt
            AddHandler Tabelle.ColumnDisplayIndexChanged, Sub(s, e) PositionGeaendert(PosChanged.Moved)
            AddHandler Tabelle.ColumnWidthChanged, Sub(s, e) PositionGeaendert(PosChanged.Sized)
            AddHandler Tabelle.MouseDown, AddressOf KopfGedrueckt
            AddHandler Tabelle.MouseUp, AddressOf KopfLosgelassen
            AddHandler neuKnopf.Click, Sub(s, e) NeueZeile()
        End Sub

        ''' <summary>A DataTable, or a DataSet whose first table is shown.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Binden()
            End Set
        End Property

        Public ReadOnly Property ActiveRow As UltraGridRow
            Get
                If Tabelle.CurrentRow Is Nothing Then Return Nothing
                Dim ansicht = TryCast(Tabelle.CurrentRow.DataBoundItem, DataRowView)
                Return If(ansicht Is Nothing, Nothing, New UltraGridRow(Me, ansicht.Row))
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initialisierung = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initialisierung = False
            Binden()
        End Sub

        ''' <summary>Runs a change of the grid's own making, during which no position event is raised.</summary>
        Friend Sub Intern(aktion As Action)
            internTiefe += 1
            Try
                aktion()
            Finally
                internTiefe -= 1
            End Try
        End Sub

        Private Sub Binden()
            If initialisierung Then Return
            Dim tabelleNeu = TryCast(_dataSource, DataTable)
            Dim ds = TryCast(_dataSource, DataSet)
            If ds IsNot Nothing Then
                ' A DataSet still in its BeginInit gets its tables later.
                RemoveHandler ds.Tables.CollectionChanged, AddressOf TabellenGeaendert
                AddHandler ds.Tables.CollectionChanged, AddressOf TabellenGeaendert
                ' Only a DataSet's first table is shown here, with no child bands from its
                ' relations as the library's grid would show.
                If ds.Tables.Count > 0 Then tabelleNeu = ds.Tables(0)
            End If
            If tabelleNeu IsNot gebunden Then
                If gebunden IsNot Nothing Then
                    RemoveHandler gebunden.Columns.CollectionChanged, AddressOf SpaltenGeaendert
                    RemoveHandler gebunden.DefaultView.ListChanged, AddressOf ZeilenGeaendert
                End If
                gebunden = tabelleNeu
                If gebunden IsNot Nothing Then
                    AddHandler gebunden.Columns.CollectionChanged, AddressOf SpaltenGeaendert
                    AddHandler gebunden.DefaultView.ListChanged, AddressOf ZeilenGeaendert
                End If
            End If
            Spaltenbau()
            NeuBoxZeigen()
            If gebunden Is Nothing Then Return
            For Each z As DataGridViewRow In Tabelle.Rows
                RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(New UltraGridRow(Me, DirectCast(z.DataBoundItem, DataRowView).Row), False))
            Next
        End Sub

        Private Sub TabellenGeaendert(sender As Object, e As CollectionChangeEventArgs)
            If Not initialisierung AndAlso TryCast(_dataSource, DataSet) IsNot Nothing AndAlso DirectCast(_dataSource, DataSet).Tables.Count > 0 AndAlso
               DirectCast(_dataSource, DataSet).Tables(0) IsNot gebunden Then Binden()
        End Sub

        ''' <summary>A row added to the table (not through the add-new box) is initialized too.</summary>
        Private Sub ZeilenGeaendert(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType <> ListChangedType.ItemAdded OrElse neueZeileLaeuft Then Return
            Dim ansicht = DirectCast(sender, DataView)
            If e.NewIndex >= 0 AndAlso e.NewIndex < ansicht.Count Then
                RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(New UltraGridRow(Me, ansicht(e.NewIndex).Row), False))
            End If
        End Sub

        Private Sub SpaltenGeaendert(sender As Object, e As CollectionChangeEventArgs)
            Spaltenbau()
        End Sub

        ''' <summary>The shown columns built anew in the given order; what the user changed on them is kept first.</summary>
        Friend Sub Spaltenfolge(reihe As List(Of UltraGridColumn))
            Intern(Sub()
                       For i = 0 To reihe.Count - 1
                           reihe(i).Festhalten()
                           reihe(i).Header.VisiblePosition = i
                       Next
                   End Sub)
            Spaltenbau()
        End Sub

        ''' <summary>Matches band 0's columns to the table's (by key, ignoring case) and builds the shown columns.</summary>
        Friend Sub Spaltenbau()
            Intern(Sub()
                       Dim band = DisplayLayout.Bands(0)
                       For Each c As UltraGridColumn In band.Columns
                           c.Festhalten()
                       Next
                       Tabelle.Columns.Clear()
                       Tabelle.DataSource = Nothing
                       If gebunden Is Nothing Then Return
                       If String.IsNullOrEmpty(band.Key) Then band.Key = gebunden.TableName
                       ' A column made from the data goes with its data column; the designer's columns stay.
                       For Each c In band.Columns.Cast(Of UltraGridColumn)().ToList()
                           If c.AusDaten AndAlso Not gebunden.Columns.Contains(c.Key) Then band.Columns.Entfernen(c)
                       Next
                       For Each dc As DataColumn In gebunden.Columns
                           Dim c = band.Columns.Suchen(dc.ColumnName)
                           If c Is Nothing Then
                               c = New UltraGridColumn(dc.ColumnName) With {.AusDaten = True}
                               c.Header.VisiblePosition = band.Columns.Cast(Of UltraGridColumn)().Select(Function(x) x.Header.VisiblePosition + 1).DefaultIfEmpty(0).Max()
                               band.Columns.Hinzufuegen(c)
                           End If
                           c.DataType = dc.DataType
                       Next
                       Tabelle.DataSource = gebunden
                       ' Added in their visible order, so that each column's place is its index.
                       For Each c In band.Columns.Cast(Of UltraGridColumn)().OrderBy(Function(x) x.Header.VisiblePosition).ToList()
                           If c.Ungebunden OrElse gebunden.Columns.Contains(c.Key) Then Tabelle.Columns.Add(Anzeigespalte(c, dc:=If(c.Ungebunden, Nothing, gebunden.Columns(c.Key))))
                       Next
                       KopfHoehe()
                   End Sub)
        End Sub

        Private Function Anzeigespalte(c As UltraGridColumn, dc As DataColumn) As DataGridViewColumn
            Dim s As DataGridViewColumn
            Dim liste = If(c.ValueList, DisplayLayout.ValueLists.FirstOrDefault(Function(v) c.ValueListId <> 0 AndAlso v.Kontext = c.ValueListId))
            If c.Style = ColumnStyle.Button Then
                s = New DataGridViewButtonColumn()
            ElseIf c.DataType Is GetType(Boolean) Then
                s = New DataGridViewCheckBoxColumn()
            ElseIf liste IsNot Nothing Then
                ' Every column with a value list gets a pick-only list here, even with style
                ' DropDown, which in the library also accepts typed text.
                Dim auswahl As New DataGridViewComboBoxColumn() With {.DisplayMember = "DisplayText", .ValueMember = "DataValue"}
                auswahl.DataSource = liste.ValueListItems.ToList()
                s = auswahl
            Else
                s = New DataGridViewTextBoxColumn()
            End If
            s.Name = c.Key
            s.Tag = c
            If dc IsNot Nothing Then s.DataPropertyName = dc.ColumnName
            s.HeaderText = c.Header.Caption
            s.HeaderCell.Style.WrapMode = DataGridViewTriState.True
            ' Headers never sort here, whatever HeaderClickAction says; the library sorts on a
            ' header click when that is set to a sort action.
            s.SortMode = DataGridViewColumnSortMode.NotSortable
            s.MinimumWidth = Math.Max(2, c.MinWidth)
            s.Width = Math.Max(c.Width, s.MinimumWidth)
            s.Visible = Not c.Hidden
            ' Disabled cells are only read-only here; the library also greys them out and does not
            ' let them be activated.
            s.ReadOnly = c.CellActivation <> Activation.AllowEdit
            c.Spalte = s
            Return s
        End Function

        Friend Sub KopfHoehe()
            Tabelle.ColumnHeadersHeight = DisplayLayout.Bands(0).ColHeaderLines * (Font.Height + 2) + 8
        End Sub

        Friend Sub NeuBoxZeigen()
            neuBox.Visible = Not DisplayLayout.AddNewBox.Hidden
            neuText.Text = DisplayLayout.AddNewBox.Prompt
            neuKnopf.Text = If(If(DisplayLayout.Bands.Count > 0, DisplayLayout.Bands(0).AddButtonCaption, Nothing), "Neu")
        End Sub

        ''' <summary>Alignments and captions set by the program are shown once it is idle.</summary>
        Private Sub Leerlauf(sender As Object, e As EventArgs)
            ' A changed text alignment shows only after an idle poll finds it and repaints,
            ' whereas the library repaints on the property change itself.
            If gebunden Is Nothing Then Return
            Dim stand = String.Join("|", DisplayLayout.Bands(0).Columns.Cast(Of UltraGridColumn)().Select(Function(c) CInt(c.CellAppearance.TextHAlign) & CInt(c.Header.Appearance.TextHAlign) & c.Header.Caption))
            If stand <> ausrichtungen Then
                ausrichtungen = stand
                Tabelle.Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            AddHandler Application.Idle, AddressOf Leerlauf
        End Sub

        Protected Overrides Sub OnHandleDestroyed(e As EventArgs)
            RemoveHandler Application.Idle, AddressOf Leerlauf
            MyBase.OnHandleDestroyed(e)
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            NeuBoxZeigen()
        End Sub

        Friend Function ZeilenIndex(zeile As DataRow) As Integer
            For i = 0 To Tabelle.Rows.Count - 1
                Dim ansicht = TryCast(Tabelle.Rows(i).DataBoundItem, DataRowView)
                If ansicht IsNot Nothing AndAlso ansicht.Row Is zeile Then Return i
            Next
            Return -1
        End Function

        Friend Property UngebundenerWert(zeile As DataRow, key As String) As Object
            Get
                Dim werte As Dictionary(Of String, Object) = Nothing
                Dim wert As Object = Nothing
                If ungebunden.TryGetValue(zeile, werte) AndAlso werte.TryGetValue(key.ToLowerInvariant(), wert) Then Return wert
                Return Nothing
            End Get
            Set(value As Object)
                If Not ungebunden.ContainsKey(zeile) Then ungebunden(zeile) = New Dictionary(Of String, Object)
                ungebunden(zeile)(key.ToLowerInvariant()) = value
            End Set
        End Property

        Friend Function ZellAussehen(zeile As DataRow, key As String) As Appearance
            If Not aussehen.ContainsKey(zeile) Then aussehen(zeile) = New Dictionary(Of String, Appearance)
            Dim a As Appearance = Nothing
            If Not aussehen(zeile).TryGetValue(key.ToLowerInvariant(), a) Then
                a = New Appearance()
                aussehen(zeile)(key.ToLowerInvariant()) = a
            End If
            Return a
        End Function

        Private Function Zelle(zeile As Integer, spalte As Integer) As UltraGridCell
            Dim c = DirectCast(Tabelle.Columns(spalte).Tag, UltraGridColumn)
            Return New UltraGridCell(New UltraGridRow(Me, DirectCast(Tabelle.Rows(zeile).DataBoundItem, DataRowView).Row), c)
        End Function

        Private Shared Function Ausrichtung(a As HAlign) As DataGridViewContentAlignment
            Select Case a
                Case HAlign.Center : Return DataGridViewContentAlignment.MiddleCenter
                Case HAlign.Right : Return DataGridViewContentAlignment.MiddleRight
                Case Else : Return DataGridViewContentAlignment.MiddleLeft
            End Select
        End Function

        ''' <summary>Unbound values, alignments and cell colours are drawn from the model.</summary>
        Private Sub Formatieren(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim c = DirectCast(Tabelle.Columns(e.ColumnIndex).Tag, UltraGridColumn)
            Dim zeile = TryCast(Tabelle.Rows(e.RowIndex).DataBoundItem, DataRowView)
            If c Is Nothing OrElse zeile Is Nothing Then Return
            ' Only OnRowActivate is honoured here, and only for unbound columns, by blanking their
            ' text off the current row; buttons of the other display styles always show, whereas
            ' the library shows them on mouse enter or cell activation.
            If c.Ungebunden AndAlso c.ButtonDisplayStyle = ButtonDisplayStyle.OnRowActivate AndAlso Tabelle.CurrentCell IsNot Nothing AndAlso Tabelle.CurrentCell.RowIndex <> e.RowIndex Then
                e.Value = ""
                e.FormattingApplied = True
            ElseIf c.Ungebunden Then
                Dim wert = UngebundenerWert(zeile.Row, c.Key)
                e.Value = If(wert Is Nothing, If(c.Style = ColumnStyle.Button AndAlso c.NullText = "" AndAlso c.Header.Caption = "", c.Key, c.NullText), wert.ToString())
                e.FormattingApplied = True
            End If
            Dim auswahl = TryCast(c.Spalte, DataGridViewComboBoxColumn)
            If auswahl IsNot Nothing AndAlso e.Value IsNot Nothing AndAlso Not TypeOf e.Value Is DBNull Then
                ' A value that is in no item of the list shows as it is.
                Dim eintraege = DirectCast(auswahl.DataSource, List(Of ValueListItem))
                If Not eintraege.Any(Function(i) Object.Equals(i.DataValue, e.Value)) Then
                    ' The missing value is added to the list, so it then also shows as a choice in
                    ' the cell's drop-down, which the library's grid does not do.
                    eintraege.Add(New ValueListItem(e.Value, e.Value.ToString()))
                    auswahl.DataSource = Nothing
                    auswahl.DisplayMember = "DisplayText"
                    auswahl.ValueMember = "DataValue"
                    auswahl.DataSource = eintraege
                End If
            End If
            ' Of the appearances only the column's text alignment and a cell's own back colour
            ' take effect here; the library also applies fore colour, font and the other
            ' appearance settings.
            e.CellStyle.Alignment = Ausrichtung(c.CellAppearance.TextHAlign)
            Dim a As Dictionary(Of String, Appearance) = Nothing
            Dim eigen As Appearance = Nothing
            If aussehen.TryGetValue(zeile.Row, a) AndAlso a.TryGetValue(c.Key.ToLowerInvariant(), eigen) AndAlso Not eigen.BackColor.IsEmpty Then
                e.CellStyle.BackColor = eigen.BackColor
            End If
        End Sub

        ''' <summary>Headers are drawn with their caption's line breaks and the header alignment.</summary>
        Private Sub KopfZeichnen(sender As Object, e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex <> -1 OrElse e.ColumnIndex < 0 Then Return
            Dim c = TryCast(Tabelle.Columns(e.ColumnIndex).Tag, UltraGridColumn)
            If c Is Nothing Then Return
            e.PaintBackground(e.CellBounds, False)
            Dim lage = If(c.Header.Appearance.TextHAlign = HAlign.Center, TextFormatFlags.HorizontalCenter, If(c.Header.Appearance.TextHAlign = HAlign.Right, TextFormatFlags.Right, TextFormatFlags.Left))
            Dim rahmen = Rectangle.Inflate(e.CellBounds, -3, -2)
            TextRenderer.DrawText(e.Graphics, c.Header.Caption, e.CellStyle.Font, rahmen, e.CellStyle.ForeColor, lage Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
            e.Handled = True
        End Sub

        Private Sub KnopfGeklickt(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            If TypeOf Tabelle.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn AndAlso Not Tabelle.Columns(e.ColumnIndex).ReadOnly Then
                ' A check box reports its toggle at once (Text is the new state), then the value is stored.
                Dim haken = Zelle(e.RowIndex, e.ColumnIndex)
                RaiseEvent CellChange(Me, New CellEventArgs(haken))
                haken.Value = Tabelle.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue
                Return
            End If
            If Not TypeOf Tabelle.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then Return
            Tabelle.EndEdit()
            RaiseEvent ClickCellButton(Me, New CellEventArgs(Zelle(e.RowIndex, e.ColumnIndex)))
        End Sub

        Private Sub ZeileBetreten(sender As Object, e As DataGridViewCellEventArgs)
            If internTiefe > 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= Tabelle.Rows.Count Then Return
            Dim ansicht = TryCast(Tabelle.Rows(e.RowIndex).DataBoundItem, DataRowView)
            ' Only a change of row activates (the DataGridView also reports moves within the row).
            If ansicht Is Nothing OrElse ansicht.Row Is aktiveZeile Then Return
            aktiveZeile = ansicht.Row
            Tabelle.Invalidate()
            RaiseEvent BeforeRowActivate(Me, New RowEventArgs(New UltraGridRow(Me, ansicht.Row)))
        End Sub

        ''' <summary>Text and list editors report each change of their text as CellChange.</summary>
        Private Sub EditorGezeigt(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
            If editor IsNot Nothing Then
                RemoveHandler editor.TextChanged, AddressOf EditorGeaendert
                If TypeOf editor Is ComboBox Then RemoveHandler DirectCast(editor, ComboBox).SelectedIndexChanged, AddressOf EditorGeaendert
            End If
            editor = e.Control
            If TypeOf editor Is ComboBox Then
                ' The list box starts on the cell's entry (none for an empty cell), so that picking another is a change.
                Dim wert = Tabelle.CurrentCell.Value
                Dim liste = DirectCast(editor, ComboBox)
                liste.SelectedIndex = liste.Items.Cast(Of Object)().ToList().FindIndex(Function(i) Object.Equals(TryCast(i, ValueListItem)?.DataValue, wert))
                AddHandler DirectCast(editor, ComboBox).SelectedIndexChanged, AddressOf EditorGeaendert
            Else
                AddHandler editor.TextChanged, AddressOf EditorGeaendert
            End If
        End Sub

        Private Sub EditorGeaendert(sender As Object, e As EventArgs)
            If internTiefe > 0 OrElse Tabelle.CurrentCell Is Nothing OrElse Not Tabelle.IsCurrentCellInEditMode OrElse sender IsNot Tabelle.EditingControl Then Return
            RaiseEvent CellChange(Me, New CellEventArgs(Zelle(Tabelle.CurrentCell.RowIndex, Tabelle.CurrentCell.ColumnIndex)))
        End Sub

        ''' <summary>A column header pressed and released over another column's header moves the column to that place.</summary>
        Private Sub KopfGedrueckt(sender As Object, e As MouseEventArgs)
            Dim treffer = Tabelle.HitTest(e.X, e.Y)
            ' Over a column's border (sizing cursor) the press resizes it.
            gezogeneSpalte = If(treffer.Type = DataGridViewHitTestType.ColumnHeader AndAlso Tabelle.Cursor Is Cursors.Default, treffer.ColumnIndex, -1)
        End Sub

        Private Sub KopfLosgelassen(sender As Object, e As MouseEventArgs)
            Dim treffer = Tabelle.HitTest(e.X, e.Y)
            If gezogeneSpalte >= 0 AndAlso treffer.Type = DataGridViewHitTestType.ColumnHeader AndAlso treffer.ColumnIndex <> gezogeneSpalte Then
                ' The columns are built anew in the new order, as for a loaded layout: Mono's DataGridView puts a
                ' column whose DisplayIndex is set one place short.
                Dim gezogen = CType(Tabelle.Columns(gezogeneSpalte).Tag, UltraGridColumn)
                Dim reihe = DisplayLayout.Bands(0).Columns.Cast(Of UltraGridColumn)().OrderBy(Function(c) c.Header.VisiblePosition).ToList()
                Dim ziel = reihe.IndexOf(CType(Tabelle.Columns(treffer.ColumnIndex).Tag, UltraGridColumn))
                reihe.Remove(gezogen)
                reihe.Insert(ziel, gezogen)
                Spaltenfolge(reihe)
                PositionGeaendert(PosChanged.Moved)
            End If
            gezogeneSpalte = -1
        End Sub

        ''' <summary>A move or resize by the user is reported once, after the grid has settled.</summary>
        Private Sub PositionGeaendert(art As PosChanged)
            If internTiefe > 0 OrElse positionGemeldet Then Return
            If Not IsHandleCreated Then
                RaiseEvent AfterColPosChanged(Me, New AfterColPosChangedEventArgs(art))
                Return
            End If
            positionGemeldet = True
            BeginInvoke(New Action(Sub()
                                       positionGemeldet = False
                                       RaiseEvent AfterColPosChanged(Me, New AfterColPosChangedEventArgs(art))
                                   End Sub))
        End Sub

        ''' <summary>The add-new box: BeforeRowInsert, a new row in the table made active, InitializeRow, AfterRowInsert.</summary>
        Private Sub NeueZeile()
            If gebunden Is Nothing Then Return
            Tabelle.EndEdit()
            Dim vorher As New BeforeRowInsertEventArgs(DisplayLayout.Bands(0), Nothing)
            RaiseEvent BeforeRowInsert(Me, vorher)
            If vorher.Cancel Then Return
            Dim neu = gebunden.NewRow()
            neueZeileLaeuft = True
            Try
                gebunden.Rows.Add(neu)
            Finally
                neueZeileLaeuft = False
            End Try
            Dim i = ZeilenIndex(neu)
            Dim erste = Tabelle.Columns.Cast(Of DataGridViewColumn)().Where(Function(s) s.Visible).OrderBy(Function(s) s.DisplayIndex).FirstOrDefault()
            If i >= 0 AndAlso erste IsNot Nothing Then Tabelle.CurrentCell = Tabelle.Rows(i).Cells(erste.Index)
            Dim zeile As New UltraGridRow(Me, neu)
            RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(zeile, False))
            RaiseEvent AfterRowInsert(Me, New RowEventArgs(zeile))
        End Sub
    End Class

End Namespace
