' Stand-in for Infragistics.Win.Appearance and its FontData: how a control or element is drawn.
Namespace Infragistics.Win

    ''' <summary>
    ''' This Appearance only holds values: changing a property raises no change notification here,
    ''' unlike the library's Appearance, which tells the controls using it.
    ''' </summary>
    Public Class Appearance
        Public Property Key As String

        Public Sub New()
        End Sub

        Public Sub New(key As String)
            Me.Key = key
        End Sub

        Public Property Image As Object
        Public Property ImageBackgroundStyle As ImageBackgroundStyle
        Public Property ImageHAlign As HAlign
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle
        Public Property BackHatchStyle As BackHatchStyle
        Public Property ThemedElementAlpha As Alpha
        Public Property Cursor As Cursor
        Public Property TextHAlign As HAlign
        Public Property TextVAlign As VAlign
        Public ReadOnly Property FontData As New FontData()

        Public Property TextHAlignAsString As String
            Get
                Return TextHAlign.ToString()
            End Get
            Set(value As String)
                TextHAlign = CType([Enum].Parse(GetType(HAlign), value, True), HAlign)
            End Set
        End Property

        Public Property TextVAlignAsString As String
            Get
                Return TextVAlign.ToString()
            End Get
            Set(value As String)
                TextVAlign = CType([Enum].Parse(GetType(VAlign), value, True), VAlign)
            End Set
        End Property
    End Class

    Public Class FontData
        Public Property Bold As DefaultableBoolean
        Public Property Strikeout As DefaultableBoolean
        Public Property SizeInPoints As Single

        Public Property BoldAsString As String
            Get
                Return Bold.ToString()
            End Get
            Set(value As String)
                Bold = CType([Enum].Parse(GetType(DefaultableBoolean), value, True), DefaultableBoolean)
            End Set
        End Property
    End Class

End Namespace
