' Stand-in for Infragistics.Win.Misc.UltraLabel: a Windows Forms label.
Namespace Infragistics.Win.Misc

    Public Class UltraLabel
        Inherits Label
    End Class

End Namespace
