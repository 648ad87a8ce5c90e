' Stand-in for Infragistics.Win.UltraWinEditors.UltraPictureBox: a Windows Forms picture box with a frame.
Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraPictureBox
        Inherits PictureBox

        ''' <summary>
        ''' Only stored here; the library's picture box draws the shadow and keeps image
        ''' proportions.
        ''' </summary>
        Public Property BorderShadowColor As Color
        Public Property MaintainAspectRatio As Boolean

        Public Shadows Property BorderStyle As UIElementBorderStyle
            Get
                Return If(MyBase.BorderStyle = Windows.Forms.BorderStyle.None, UIElementBorderStyle.None, UIElementBorderStyle.Solid)
            End Get
            Set(value As UIElementBorderStyle)
                MyBase.BorderStyle = If(value = UIElementBorderStyle.Solid, Windows.Forms.BorderStyle.FixedSingle, Windows.Forms.BorderStyle.None)
            End Set
        End Property

        Public Shadows Property Padding As Size
            Get
                Return New Size(MyBase.Padding.Left, MyBase.Padding.Top)
            End Get
            Set(value As Size)
                MyBase.Padding = New Padding(value.Width, value.Height, value.Width, value.Height)
            End Set
        End Property
    End Class

End Namespace
