' Stand-in for Infragistics.Win.Misc.UltraButton: a Windows Forms button that shows its Appearance's image.
Namespace Infragistics.Win.Misc

    Public Class UltraButton
        Inherits Button

        Private _appearance As Appearance

        Public Property ButtonStyle As UIElementButtonStyle

        Public Property Appearance As Appearance
            Get
                If _appearance Is Nothing Then _appearance = New Appearance()
                Return _appearance
            End Get
            Set(value As Appearance)
                ' Later Image changes to an assigned Appearance are never shown, unlike the
                ' library.
                _appearance = value
                Dim bild = TryCast(value?.Image, Image)
                If bild IsNot Nothing Then
                    BackgroundImage = bild
                    BackgroundImageLayout = If(value.ImageBackgroundStyle = ImageBackgroundStyle.Stretched, ImageLayout.Stretch, ImageLayout.Center)
                End If
            End Set
        End Property
    End Class

End Namespace
