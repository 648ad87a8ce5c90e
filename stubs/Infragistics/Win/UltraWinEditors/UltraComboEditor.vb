' Stand-in for Infragistics.Win.UltraWinEditors.UltraComboEditor: a Windows Forms combo box over a ValueList.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraComboEditor
        Inherits ComboBox
        Implements ISupportInitialize

        Private ReadOnly _liste As New ValueList()
        Private _stil As DropDownStyle = DropDownStyle.DropDown

        Public Event ValueChanged As EventHandler
        Public Event SelectionChanged As EventHandler

        Public Sub New()
            AddHandler _liste.ValueListItems.Changed, AddressOf Abgleichen
        End Sub

        Public Shadows ReadOnly Property Items As ValueListItemsCollection
            Get
                Return _liste.ValueListItems
            End Get
        End Property

        Public Shadows Property DropDownStyle As DropDownStyle
            Get
                Return _stil
            End Get
            Set(value As DropDownStyle)
                _stil = value
                MyBase.DropDownStyle = If(value = DropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        ''' <summary>The DataValue of the selected item; setting it selects the item holding that DataValue.</summary>
        Public Property Value As Object
            Get
                If SelectedIndex < 0 OrElse SelectedIndex >= Items.Count Then Return Nothing
                Return Items(SelectedIndex).DataValue
            End Get
            Set(value As Object)
                SelectedIndex = Suchen(Function(i) Object.Equals(i.DataValue, value))
            End Set
        End Property

        ''' <summary>Setting it selects the item whose display text equals the value.</summary>
        Public Shadows Property SelectedText As String
            Get
                Return Text
            End Get
            Set(value As String)
                SelectedIndex = Suchen(Function(i) i.ToString() = value)
            End Set
        End Property

        Public Sub Clear()
            Items.Clear()
        End Sub

        Private Function Suchen(passt As Func(Of ValueListItem, Boolean)) As Integer
            For i = 0 To Items.Count - 1
                If passt(Items(i)) Then Return i
            Next
            Return -1
        End Function

        ' Keeps the combo box's own list in step with the value list, appending where it can so the selection stays.
        Private Sub Abgleichen(sender As Object, e As EventArgs)
            Dim basis = MyBase.Items
            Dim n = Items.Count
            If n = basis.Count + 1 AndAlso (n = 1 OrElse basis(n - 2) Is Items(n - 2)) Then
                basis.Add(Items(n - 1))
                Return
            End If
            Dim alt = SelectedIndex
            basis.Clear()
            For Each eintrag In Items
                basis.Add(eintrag)
            Next
            If alt >= 0 AndAlso alt < n Then SelectedIndex = alt
        End Sub

        ''' <summary>
        ''' ValueChanged is raised here only when the selected index changes, and Value gives
        ''' Nothing for typed text that matches no item; the library's editor also follows text
        ''' typed into the DropDown style.
        ''' </summary>
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent ValueChanged(Me, e)
            RaiseEvent SelectionChanged(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
