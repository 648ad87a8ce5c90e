' Stand-in for Infragistics.Win.DrawUtility: aligns a rectangle inside bounds (changing it in place).
Namespace Infragistics.Win

    Public NotInheritable Class DrawUtility

        Public Shared Sub AdjustHAlign(hAlign As HAlign, ByRef rect As Rectangle, bounds As Rectangle)
            Select Case hAlign
                Case HAlign.Center : rect.X = bounds.X + (bounds.Width - rect.Width) \ 2
                Case HAlign.Right : rect.X = bounds.Right - rect.Width
                Case Else : rect.X = bounds.X
            End Select
        End Sub

        Public Shared Sub AdjustVAlign(vAlign As VAlign, ByRef rect As Rectangle, bounds As Rectangle)
            Select Case vAlign
                Case VAlign.Middle : rect.Y = bounds.Y + (bounds.Height - rect.Height) \ 2
                Case VAlign.Bottom : rect.Y = bounds.Bottom - rect.Height
                Case Else : rect.Y = bounds.Y
            End Select
        End Sub
    End Class

End Namespace
