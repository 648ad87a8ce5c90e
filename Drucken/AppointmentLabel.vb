' Pairs a display text with a colour and renders a small square swatch of that colour, outlined in
' the system window-text colour. The swatch bitmap is built on the first read of Image and kept
' for every later read. ToString returns the display text.
#Region "AppointmentLabel"


<Serializable()>
Public Class AppointmentLabel
#Region "Private Variables"
    Private _displayText As String = String.Empty
    Private _color As Color = Color.Transparent
    Private _image As Image = Nothing

    ''' <summary>
    ''' Edge length in pixels of the swatch, used for both its width and height.
    ''' </summary>
    Private Shared ReadOnly IMAGE_SIZE As Integer = 16

#End Region ' Private Variables

#Region "Constructor"
    Public Sub New(displayText As String, color As Color)
        _displayText = displayText
        _color = color

    End Sub

#End Region ' Constructor

#Region "Properties"
    Public ReadOnly Property DisplayText As String
        Get
            Return _displayText
        End Get
    End Property

    Public ReadOnly Property Color As Color
        Get
            Return _color
        End Get
    End Property

    Public ReadOnly Property Image As Image
        Get
            ' Built at most once per instance, and the colour is set only in the constructor, so
            ' the cached swatch always matches Color.
            If _image Is Nothing Then
                Dim imageSize As Integer = AppointmentLabel.IMAGE_SIZE
                Dim brush As New SolidBrush(Me.Color)
                Dim pen As New Pen(SystemColors.WindowText)
                Dim bmp As New Bitmap(imageSize, imageSize)
                Dim g As Graphics = Graphics.FromImage(bmp)

                g.FillRectangle( _
                    brush, _
                    0, _
                    0, _
                    imageSize, _
                    imageSize)

                ' DrawRectangle treats width and height as reaching the far edge inclusively. With
                ' size 16, the border runs on pixels 0 to 15 and stays inside the bitmap. Passing
                ' 16 would push the right and bottom edges off it.
                g.DrawRectangle( _
                    pen, _
                    0, _
                    0, _
                    imageSize - 1, _
                    imageSize - 1)

                ' The pen, brush and graphics are released once drawing ends. The bitmap is not
                ' disposed because it is kept as the cached Image.
                pen.Dispose()
                brush.Dispose()
                g.Dispose()

                _image = bmp
            End If

            Return _image
        End Get
    End Property

#End Region ' Properties

#Region "Methods"
    Public Overrides Function ToString() As String
        Return Me.DisplayText

    End Function

#End Region ' Methods

End Class
#End Region ' AppointmentLabel
