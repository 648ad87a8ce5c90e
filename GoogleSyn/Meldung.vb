''' <summary>
''' Declares a class that has no members.
''' </summary>
Public Class Meldung


End Class
