' Stand-in for Infragistics.Win.UltraWinEditors.UltraOptionSet: a panel with one radio button per
' ValueListItem; Value is the DataValue of the checked one.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraOptionSet
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _liste As New ValueList()
        Private _wert As Object

        Public Event ValueChanged As EventHandler

        ''' <summary>
        ''' BorderStyle and TextIndentation are only stored here and change nothing on screen; the
        ''' library's option set draws its border and indents the item texts by them.
        ''' </summary>
        Public Shadows Property BorderStyle As UIElementBorderStyle
        Public Property ItemSpacingVertical As Integer
        Public Property TextIndentation As Integer

        Public Sub New()
            AddHandler _liste.ValueListItems.Changed, AddressOf Aufbauen
        End Sub

        Public ReadOnly Property Items As ValueListItemsCollection
            Get
                Return _liste.ValueListItems
            End Get
        End Property

        Public Property Value As Object
            Get
                Return _wert
            End Get
            Set(value As Object)
                If Object.Equals(_wert, value) Then Return
                _wert = value
                For Each knopf As RadioButton In Controls
                    knopf.Checked = Object.Equals(DirectCast(knopf.Tag, ValueListItem).DataValue, value)
                Next
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub Aufbauen(sender As Object, e As EventArgs)
            Controls.Clear()
            Dim y = 0
            For Each eintrag In Items
                Dim knopf As New RadioButton With {.Text = eintrag.ToString(), .Tag = eintrag, .Location = New Point(0, y), .AutoSize = True,
                    .Checked = Object.Equals(eintrag.DataValue, _wert)}
                AddHandler knopf.CheckedChanged, Sub(s, a) If knopf.Checked Then Value = eintrag.DataValue
                Controls.Add(knopf)
                y += 18 + ItemSpacingVertical
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Aufbauen(Me, EventArgs.Empty) ' texts from the resources are applied after AddRange
        End Sub
    End Class

End Namespace
