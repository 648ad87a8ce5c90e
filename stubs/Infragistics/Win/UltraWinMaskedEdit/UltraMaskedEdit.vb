' Stand-in for Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit: a text box editing a number
' (Value is a Double shown with as many decimals as the mask has after its point).
Namespace Infragistics.Win.UltraWinMaskedEdit

    Public Enum EditAsType
        [Default]
        [String]
        [Double]
        [Integer]
    End Enum

    Public Class UltraMaskedEdit
        Inherits TextBox

        Public Property EditAs As EditAsType
        Public Property InputMask As String = ""
        Public Property MinValue As Object
        Public Property NonAutoSizeHeight As Integer
        Public Property Nullable As Boolean = True
        Public Property PromptChar As Char = "_"c

        Public Property Value As Object
            Get
                Dim zahl As Double
                If Double.TryParse(Text, zahl) Then Return zahl
                Return If(Nullable, Nothing, CObj(0.0))
            End Get
            Set(value As Object)
                Dim punkt = InputMask.IndexOf("."c)
                Dim stellen = If(punkt < 0, 0, InputMask.Length - punkt - 1)
                Text = If(value Is Nothing, "", CDbl(value).ToString("F" & stellen))
            End Set
        End Property
    End Class

End Namespace
