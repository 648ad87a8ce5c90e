' Stand-in for Infragistics.Win.UltraWinEditors.UltraCheckEditor: a Windows Forms check box
' (Checked raises CheckedChanged and CheckStateChanged).
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraCheckEditor
        Inherits CheckBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
