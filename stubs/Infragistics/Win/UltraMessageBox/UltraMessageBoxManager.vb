' Stand-in for Infragistics.Win.UltraMessageBox: UltraMessageBoxManager shows an UltraMessageBoxInfo as a plain
' message box (caption; header, text and footer as plain text; buttons, icon, default button) and returns the choice.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace Infragistics.Win.UltraMessageBox

    Public Enum MessageBoxStyle
        [Default] = 0
        Standard = 1
        Vista = 2
    End Enum

    Public Class UltraMessageBoxInfo
        Public Property Caption As String = ""
        Public Property Header As String = ""
        Public Property Text As String = ""
        Public Property TextFormatted As String = ""
        Public Property Footer As String = ""
        Public Property FooterFormatted As String = ""
        Public Property Buttons As MessageBoxButtons = MessageBoxButtons.OK
        Public Property Icon As MessageBoxIcon = MessageBoxIcon.None
        Public Property DefaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1
        Public Property ButtonAlignment As HAlign
        Public Property Style As MessageBoxStyle
        Public ReadOnly Property FooterAppearance As New Appearance()
    End Class

    Public Class UltraMessageBoxManager
        Inherits Component

        Public Property ContainingControl As Control

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Function ShowMessageBox(info As UltraMessageBoxInfo) As DialogResult
            Dim teile As New List(Of String)
            For Each t In {info.Header, If(info.TextFormatted <> "", NurText(info.TextFormatted), info.Text),
                           If(info.FooterFormatted <> "", NurText(info.FooterFormatted), info.Footer)}
                If Not String.IsNullOrWhiteSpace(t) Then teile.Add(t.Trim())
            Next
            Dim text = String.Join(vbCrLf & vbCrLf, teile)
            ' The default button must be one the box has (a second button on an OK box is the first).
            Dim anzahl = If(info.Buttons = MessageBoxButtons.OK, 1, If(info.Buttons = MessageBoxButtons.AbortRetryIgnore OrElse info.Buttons = MessageBoxButtons.YesNoCancel, 3, 2))
            Dim standard = If(CInt(info.DefaultButton) \ 256 < anzahl, info.DefaultButton, MessageBoxDefaultButton.Button1)
            Dim besitzer = If(ContainingControl IsNot Nothing, ContainingControl.FindForm(), Nothing)
            If besitzer IsNot Nothing AndAlso besitzer.Visible Then
                Return MessageBox.Show(besitzer, text, info.Caption, info.Buttons, info.Icon, standard)
            End If
            Return MessageBox.Show(text, info.Caption, info.Buttons, info.Icon, standard)
        End Function

        ''' <summary>The formatted text's simple markup reduced to text: &lt;br /&gt; is a line break, other tags go.</summary>
        Private Shared Function NurText(formatiert As String) As String
            Dim t = Regex.Replace(formatiert, "<br\s*/?>", vbCrLf, RegexOptions.IgnoreCase)
            t = Regex.Replace(t, "<[^>]*>", "")
            t = Regex.Replace(t, "[ \t]*\r\n[ \t]*", vbCrLf)
            Return Net.WebUtility.HtmlDecode(t)
        End Function
    End Class

End Namespace
