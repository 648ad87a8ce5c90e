' Stand-in for Infragistics.Win.ValueList, ValueListItem and ValueListItemsCollection: lists of values with display texts.
Imports System.Collections.ObjectModel

Namespace Infragistics.Win

    Public Class ValueList
        Public Property Key As String
        Public ReadOnly Property ValueListItems As New ValueListItemsCollection()

        Public Sub New()
        End Sub

        ''' <summary>The designer's id of the list, by which a grid column names it.</summary>
        Friend ReadOnly Kontext As Integer

        Public Sub New(contextKey As Integer)
            Kontext = contextKey
        End Sub
    End Class

    Public Class ValueListItem
        Public Property DataValue As Object
        Public Property DisplayText As String
        Public Property ForceApplyResources As String
        Public ReadOnly Property Appearance As New Appearance()

        Public Sub New()
        End Sub

        Public Sub New(dataValue As Object, Optional displayText As String = Nothing)
            Me.DataValue = dataValue
            Me.DisplayText = displayText
        End Sub

        Public Overrides Function ToString() As String
            If DisplayText IsNot Nothing Then Return DisplayText
            Return If(DataValue Is Nothing, "", DataValue.ToString())
        End Function
    End Class

    Public Class ValueListItemsCollection
        Inherits Collection(Of ValueListItem)

        ''' <summary>Raised after an item is added, removed or the list is cleared.</summary>
        Public Event Changed As EventHandler

        Public Overloads Function Add(dataValue As Object) As ValueListItem
            Return Add(dataValue, Nothing)
        End Function

        Public Overloads Function Add(dataValue As Object, displayText As String) As ValueListItem
            Dim item = TryCast(dataValue, ValueListItem)
            If item Is Nothing Then item = New ValueListItem(dataValue, displayText)
            MyBase.Add(item)
            Return item
        End Function

        Public Sub AddRange(items As ValueListItem())
            For Each eintrag In items
                MyBase.Add(eintrag)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As ValueListItem)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
