' Stand-in for Infragistics.Win.UIElement, UIElementsCollection, TextUIElement, ImageUIElement, EditorWithTextUIElement
' and IUIElementCreationFilter: the element tree a control (here the print document) lays out and draws.
Imports System.Collections.ObjectModel

Namespace Infragistics.Win

    Public Interface IUIElementCreationFilter
        Function BeforeCreateChildElements(parent As UIElement) As Boolean
        Sub AfterCreateChildElements(parent As UIElement)
    End Interface

    Public Class UIElementsCollection
        Inherits Collection(Of UIElement)
    End Class

    ''' <summary>What an element is drawn with: the page's graphics, font and colour mapping.</summary>
    Public Class UIElementDrawParams
        Public Property Graphics As Graphics
        Public Property Font As Font
        Public Property BoldFont As Font
        Public Property MapColor As Func(Of Color, Color) = Function(c) c
        ''' <summary>Where the elements' origin lies on the page (drawn by offset, not by a transform: libgdiplus places
        ''' printed text wrongly under a translation).</summary>
        Public Property Offset As Point

        Public Function OnPage(r As Rectangle) As Rectangle
            r.Offset(Offset)
            Return r
        End Function
    End Class

    Public Class UIElement
        Private ReadOnly _parent As UIElement
        Private ReadOnly _kinder As New UIElementsCollection()

        ''' <summary>The children the element's owner lays out; they become ChildElements unless the creation filter takes over.</summary>
        Public ReadOnly DefaultChildElements As New List(Of UIElement)
        Public Property Rect As Rectangle
        Public Property Context As Object
        Public Property BorderStyle As UIElementBorderStyle = UIElementBorderStyle.None
        Public ReadOnly Property Appearance As New Appearance()

        Public Sub New(parent As UIElement)
            _parent = parent
        End Sub

        Public ReadOnly Property Parent As UIElement
            Get
                Return _parent
            End Get
        End Property

        Public ReadOnly Property ChildElements As UIElementsCollection
            Get
                Return _kinder
            End Get
        End Property

        Public ReadOnly Property RectInsideBorders As Rectangle
            Get
                Dim r = Rect
                If BorderStyle <> UIElementBorderStyle.None Then r.Inflate(-1, -1)
                Return r
            End Get
        End Property

        ''' <summary>The nearest context of the given type, from this element up through its parents.</summary>
        Public Function GetContext(type As Type) As Object
            Dim el = Me
            While el IsNot Nothing
                If el.Context IsNot Nothing AndAlso type.IsInstanceOfType(el.Context) Then Return el.Context
                el = el.Parent
            End While
            Return Nothing
        End Function

        Public Function GetDescendant(type As Type) As UIElement
            For Each kind In ChildElements
                If type.IsInstanceOfType(kind) Then Return kind
                Dim tiefer = kind.GetDescendant(type)
                If tiefer IsNot Nothing Then Return tiefer
            Next
            Return Nothing
        End Function

        ''' <summary>Creates the children (unless the filter's Before says it did), lets the filter's After see them, then goes on with each child.</summary>
        Public Sub CreateChildElements(filter As IUIElementCreationFilter)
            If filter Is Nothing OrElse Not filter.BeforeCreateChildElements(Me) Then
                For Each kind In DefaultChildElements
                    ChildElements.Add(kind)
                Next
            End If
            If filter IsNot Nothing Then filter.AfterCreateChildElements(Me)
            For Each kind In ChildElements.ToArray()
                kind.CreateChildElements(filter)
            Next
        End Sub

        ''' <summary>Draws the element and its children inside clip; an element without area is not drawn.</summary>
        Public Sub Draw(p As UIElementDrawParams, clip As Rectangle)
            If Rect.Width <= 0 OrElse Rect.Height <= 0 Then Return
            Dim bereich = Rectangle.Intersect(clip, p.OnPage(Rect))
            If bereich.IsEmpty Then Return
            Dim alt = p.Graphics.Clip
            p.Graphics.SetClip(bereich)
            DrawSelf(p)
            p.Graphics.Clip = alt
            For Each kind In ChildElements
                kind.Draw(p, bereich)
            Next
        End Sub

        Protected Overridable Sub DrawSelf(p As UIElementDrawParams)
            If Not Appearance.BackColor.IsEmpty Then
                Using pinsel As New SolidBrush(p.MapColor(Appearance.BackColor))
                    p.Graphics.FillRectangle(pinsel, p.OnPage(Rect))
                End Using
            End If
            If BorderStyle <> UIElementBorderStyle.None Then
                Dim farbe = If(Appearance.BorderColor.IsEmpty, Color.Gray, Appearance.BorderColor)
                Using stift As New Pen(p.MapColor(farbe))
                    If BorderStyle = UIElementBorderStyle.Dotted Then stift.DashStyle = Drawing2D.DashStyle.Dot
                    Dim r = p.OnPage(Rect)
                    p.Graphics.DrawRectangle(stift, r.X, r.Y, r.Width - 1, r.Height - 1)
                End Using
            End If
        End Sub
    End Class

    Public Class TextUIElement
        Inherits UIElement

        Public Property Text As String
        Public Property MultiLine As Boolean
        Public Property WrapText As Boolean = True

        Public Sub New(parent As UIElement, text As String)
            MyBase.New(parent)
            Me.Text = text
        End Sub

        Protected Overrides Sub DrawSelf(p As UIElementDrawParams)
            MyBase.DrawSelf(p)
            If String.IsNullOrEmpty(Text) Then Return
            Using format As New StringFormat()
                ' The element's area clips (NoClip: libgdiplus drops lines it finds too high for a printer's layout box).
                format.FormatFlags = StringFormatFlags.NoClip Or If(MultiLine AndAlso WrapText, 0, StringFormatFlags.NoWrap)
                format.Trimming = StringTrimming.EllipsisCharacter
                format.Alignment = If(Appearance.TextHAlign = HAlign.Center, StringAlignment.Center, If(Appearance.TextHAlign = HAlign.Right, StringAlignment.Far, StringAlignment.Near))
                Dim zeile = If(MultiLine, Text, Text.Replace(vbCr, "").Replace(vbLf, " "))
                Dim schrift = If(Appearance.FontData.Bold = DefaultableBoolean.True, p.BoldFont, p.Font)
                Using pinsel As New SolidBrush(p.MapColor(If(Appearance.ForeColor.IsEmpty, Color.Black, Appearance.ForeColor)))
                    p.Graphics.DrawString(zeile, schrift, pinsel, RectangleF.op_Implicit(p.OnPage(RectInsideBorders)), format)
                End Using
            End Using
        End Sub
    End Class

    Public Class EditorWithTextUIElement
        Inherits TextUIElement

        Public Sub New(parent As UIElement, text As String)
            MyBase.New(parent, text)
        End Sub
    End Class

    Public Class ImageUIElement
        Inherits UIElement

        Public Property Image As Image

        Public Sub New(parent As UIElement, image As Image)
            MyBase.New(parent)
            Me.Image = image
        End Sub

        Protected Overrides Sub DrawSelf(p As UIElementDrawParams)
            MyBase.DrawSelf(p)
            If Image IsNot Nothing Then p.Graphics.DrawImage(Image, p.OnPage(Rect))
        End Sub
    End Class

End Namespace
