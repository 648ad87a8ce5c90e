''' <summary>
''' Pairs a display text with a color and, on first read of Image, draws a 16-pixel square swatch
''' filled with that color and outlined in the system window-text color. The bitmap is cached, so
''' later reads return the same image. ToString returns the text, so lists that show the object
''' display its label.
''' </summary>
<Serializable()> _
Public Class AppointmentLabel
	Public Sub New(ByVal displayText As String, ByVal color As Color)
		Me._displayText = displayText
		Me._color = color
	End Sub

	Public ReadOnly Property DisplayText() As String
		Get
			Return Me._displayText
		End Get
	End Property

	Public ReadOnly Property Color() As Color
		Get
			Return Me._color
		End Get
	End Property

	Public ReadOnly Property Image() As Image
		Get
			If Me._image Is Nothing Then
				Dim imageSize As Integer = IMAGE_SIZE

				Dim backBrush As New SolidBrush(Color)
				Dim borderPen As New Pen(SystemColors.WindowText)

				Dim bmp As New Bitmap(imageSize, imageSize)
				Dim g As Graphics = Graphics.FromImage(bmp)

				g.FillRectangle(backBrush, 0, 0, imageSize, imageSize)
				' The width and height are one less than the size so the outline's right and
				' bottom edges stay inside the bitmap: with 16 pixels the border covers columns
				' and rows 0 through 15.
				g.DrawRectangle(borderPen, 0, 0, imageSize - 1, imageSize - 1)
				borderPen.Dispose()
				backBrush.Dispose()

				g.Dispose()

				Me._image = bmp
			End If

			Return Me._image
		End Get
	End Property

	Public Overrides Function ToString() As String
		Return Me.DisplayText
	End Function

	Private Shared ReadOnly IMAGE_SIZE As Integer = 16

	Private _displayText As String = String.Empty
	Private _color As Color = System.Drawing.Color.Transparent
	Private _image As Image = Nothing
End Class
