' Stand-in for Infragistics.Win.UltraWinSchedule.Owner and OwnersCollection (calendar model): the owners (participants)
' of an UltraCalendarInfo; the unassigned owner always comes first.
Namespace Infragistics.Win.UltraWinSchedule

    Partial Public Class Owner
        Public Const UnassignedOwnerKey As String = "{unassigned_owner}"
        Public Property Key As String
        Public Property Name As String
        Public Property Tag As Object
        Public Property Visible As Boolean = True
        Public Property EmailAddress As String = String.Empty
        Public ReadOnly Property WorkingHourTimeSlotAppearance As New Appearance()

        Public Sub New(key As String, name As String)
            Me.Key = key
            Me.Name = name
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Partial Public Class OwnersCollection
        Implements IEnumerable

        Private ReadOnly _liste As New List(Of Owner)

        Public Sub New()
            _liste.Add(New Owner(Owner.UnassignedOwnerKey, "[unbenannte Person]"))
        End Sub

        Public ReadOnly Property UnassignedOwner As Owner
            Get
                Return _liste(0)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _liste.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Owner
            Get
                Return _liste(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(key As String) As Owner
            Get
                Return _liste.Find(Function(o) o.Key = key)
            End Get
        End Property

        Public Function GetItem(index As Integer) As Object
            Return _liste(index)
        End Function

        Public Function Add(key As String, name As String) As Owner
            Dim o As New Owner(key, name)
            _liste.Add(o)
            Return o
        End Function

        Public Function GetEnumerator() As OwnerEnumerator
            Return New OwnerEnumerator(_liste)
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Public Class OwnerEnumerator
            Implements IEnumerator
            Private ReadOnly _liste As List(Of Owner)
            Private _pos As Integer = -1

            Friend Sub New(liste As List(Of Owner))
                _liste = liste
            End Sub

            Public ReadOnly Property Current As Owner
                Get
                    Return _liste(_pos)
                End Get
            End Property

            Private ReadOnly Property Current1 As Object Implements IEnumerator.Current
                Get
                    Return Current
                End Get
            End Property

            Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
                _pos += 1
                Return _pos < _liste.Count
            End Function

            Public Sub Reset() Implements IEnumerator.Reset
                _pos = -1
            End Sub
        End Class
    End Class

End Namespace
