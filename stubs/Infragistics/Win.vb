' Stand-in for Infragistics.Win (can't be had here): the Appearance/FontData style objects, the
' enums the designer code sets, and the UIElement hit-test object, on plain Windows Forms.
' Gradients, themes and alpha levels are accepted and ignored; colours, image, font and alignment count.
Imports System.ComponentModel

Namespace Infragistics.Win

    ''' <summary>
    ''' Holds the Infragistics style and hit-test types as plain Windows Forms data: Appearance and
    ''' its FontData store settings and raise PropertyChanged when a colour, image, horizontal
    ''' alignment or font field changes, Util copies colours and font onto a control and maps
    ''' alignments, and UIElement passes hit tests to a Resolver that the grid supplies.
    ''' </summary>
    Public Enum DefaultableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum
    Public Enum HAlign
        [Default] = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum
    Public Enum VAlign
        [Default] = 0
        Top = 1
        Middle = 2
        Bottom = 3
    End Enum
    Public Enum Alpha
        [Default] = 0
        UseAlphaLevel = 1
        Transparent = 2
        Opaque = 3
    End Enum
    Public Enum BackHatchStyle
        [Default] = 0
        None = 1
        Horizontal = 2
        ForwardDiagonal
        BackwardDiagonal
        DarkDownwardDiagonal
        Shell
        SmallConfetti
        light_Vertical
    End Enum
    Public Enum GradientAlignment
        [Default] = 0
        Element = 1
        Client = 2
        Container = 3
        Form = 4
        ControlTop
        PerpendicularWithPaintAreaWidth
    End Enum
    Public Enum GradientStyle
        [Default] = 0
        None = 1
        Vertical = 2
        Horizontal
        BackwardDiagonal
        ForwardDiagonal
        Circular
        DiagonalLeft
        DiagonalUpward
        Final_Color_Blend
        GlassBottom37
        GlassLight
        GlassLightVertical
        GlassTop37
        HorizontalOuter
        HorizontalWithGlassBottom50
        HorizontalWrapped
        PlaformSkinGlass
        Radial
        Spherical
        VerticalBump
    End Enum
    Public Enum UIElementBorderStyle
        [Default] = 0
        None
        Solid
        Etched
        InsetSoft
        Raised
        RoundedRaised
    End Enum
    Public Enum UIElementButtonStyle
        [Default] = 0
        Borland
        Button3D
        FlatBorderless
        LightGlassButton
        Office2007RibbonButton
        Office2007RibbonToolButton
        Office2010RibbonToolButton
        Office2010ToolbarButton
        SystemToolbarButtonElement
        VisualStudio2005Button
        WindowsVista
        WindowsVistaButton
        WindowsXPCommandButton
    End Enum
    Public Enum ToolTipDisplayStyle
        [Default] = 0
        WindowsVista
    End Enum
    Public Enum ToolTipImage
        [Default] = 0
        None
        Info
        [Error]
        Warning
    End Enum

    ''' <summary>Font settings of an Appearance; only what maps to a System.Drawing.Font is kept.</summary>
    Public Class FontData
        Friend Owner As Appearance
        Private _bold, _italic, _underline As DefaultableBoolean
        Private _name As String
        Private _size As Single
        Public Property Tag As Object
        Public Property Bold As DefaultableBoolean
            Get
                Return _bold
            End Get
            Set(value As DefaultableBoolean)
                _bold = value : Changed()
            End Set
        End Property
        Public Property Italic As DefaultableBoolean
            Get
                Return _italic
            End Get
            Set(value As DefaultableBoolean)
                _italic = value : Changed()
            End Set
        End Property
        Public Property Underline As DefaultableBoolean
            Get
                Return _underline
            End Get
            Set(value As DefaultableBoolean)
                _underline = value : Changed()
            End Set
        End Property
        Public Property BoldAsString As String
            Get
                Return _bold.ToString()
            End Get
            Set(value As String)
                Bold = ParseDB(value)
            End Set
        End Property
        Public Property ItalicAsString As String
            Get
                Return _italic.ToString()
            End Get
            Set(value As String)
                Italic = ParseDB(value)
            End Set
        End Property
        Public Property UnderlineAsString As String
            Get
                Return _underline.ToString()
            End Get
            Set(value As String)
                Underline = ParseDB(value)
            End Set
        End Property
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value : Changed()
            End Set
        End Property
        Public Property SizeInPoints As Single
            Get
                Return _size
            End Get
            Set(value As Single)
                _size = value : Changed()
            End Set
        End Property
        Private Shared Function ParseDB(s As String) As DefaultableBoolean
            Dim r As DefaultableBoolean
            If [Enum].TryParse(s, True, r) Then Return r
            Return DefaultableBoolean.Default
        End Function
        Private Sub Changed()
            If Owner IsNot Nothing Then Owner.RaiseChanged()
        End Sub
        Friend ReadOnly Property IsSet As Boolean
            Get
                Return _bold <> 0 OrElse _italic <> 0 OrElse _underline <> 0 OrElse Not String.IsNullOrEmpty(_name) OrElse _size > 0
            End Get
        End Property
        ''' <summary>The font these settings make from a base font (Nothing when nothing is set).</summary>
        Public Function ToFont(baseFont As Font) As Font
            If Not IsSet OrElse baseFont Is Nothing Then Return Nothing
            Dim st As FontStyle = baseFont.Style
            If _bold = DefaultableBoolean.True Then st = st Or FontStyle.Bold
            If _bold = DefaultableBoolean.False Then st = st And Not FontStyle.Bold
            If _italic = DefaultableBoolean.True Then st = st Or FontStyle.Italic
            If _italic = DefaultableBoolean.False Then st = st And Not FontStyle.Italic
            If _underline = DefaultableBoolean.True Then st = st Or FontStyle.Underline
            Dim fam As String = If(String.IsNullOrEmpty(_name), baseFont.FontFamily.Name, _name)
            Dim sz As Single = If(_size > 0, _size, baseFont.SizeInPoints)
            Try
                Return New Font(fam, sz, st, GraphicsUnit.Point)
            Catch
                Return New Font(baseFont.FontFamily, sz, st, GraphicsUnit.Point)
            End Try
        End Function
    End Class

    ''' <summary>The style object set on every control: back/fore colour, image, font and alignment are used.</summary>
    Public Class Appearance
        Private _back As Color = Color.Empty, _fore As Color = Color.Empty
        Private _image As Object
        Private _halign As HAlign
        Private _font As FontData
        Public Event PropertyChanged As EventHandler

        Public Sub New()
        End Sub
        ''' <summary>
        ''' This stub ignores the key, whereas in Infragistics this constructor gives the new
        ''' appearance that Key.
        ''' </summary>
        Public Sub New(key As String)
        End Sub

        Friend Sub RaiseChanged()
            RaiseEvent PropertyChanged(Me, EventArgs.Empty)
        End Sub
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value : RaiseChanged()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value : RaiseChanged()
            End Set
        End Property
        ''' <summary>An Image, or a key/index into the owner's ImageList.</summary>
        Public Property Image As Object
            Get
                Return _image
            End Get
            Set(value As Object)
                _image = value : RaiseChanged()
            End Set
        End Property
        Public Property TextHAlign As HAlign
            Get
                Return _halign
            End Get
            Set(value As HAlign)
                _halign = value : RaiseChanged()
            End Set
        End Property
        Public Property TextHAlignAsString As String
            Get
                Return _halign.ToString()
            End Get
            Set(value As String)
                Dim r As HAlign
                If [Enum].TryParse(value, True, r) Then TextHAlign = r
            End Set
        End Property
        Public Property TextVAlign As VAlign
        Public Property TextVAlignAsString As String
            Get
                Return TextVAlign.ToString()
            End Get
            Set(value As String)
                Dim r As VAlign
                If [Enum].TryParse(value, True, r) Then TextVAlign = r
            End Set
        End Property
        Public ReadOnly Property FontData As FontData
            Get
                If _font Is Nothing Then _font = New FontData With {.Owner = Me}
                Return _font
            End Get
        End Property
        Friend ReadOnly Property HasFont As Boolean
            Get
                Return _font IsNot Nothing AndAlso _font.IsSet
            End Get
        End Property
        ' Accepted and ignored (gradients, themes, alpha, borders).
        Public Property BackColor2 As Color
        Public Property BackColorAlpha As Alpha
        Public Property BackColorDisabled As Color
        Public Property BackColorDisabled2 As Color
        Public Property BackGradientAlignment As GradientAlignment
        Public Property BackGradientStyle As GradientStyle
        Public Property BackHatchStyle As BackHatchStyle
        Public Property BorderAlpha As Alpha
        Public Property BorderColor As Color
        Public Property BorderColor2 As Color
        Public Property BorderColor3DBase As Color
        Public Property ForeColorDisabled As Color
        Public Property ImageBackgroundAlpha As Alpha
        Public Property ThemedElementAlpha As Alpha
        Public Property Tag As Object

        ''' <summary>Resolves Image to a picture, looking keys and indexes up in the given ImageList.</summary>
        Public Function GetImage(list As ImageList) As Image
            If TypeOf _image Is Image Then Return DirectCast(_image, Image)
            If _image Is Nothing OrElse list Is Nothing Then Return Nothing
            Try
                If TypeOf _image Is String Then
                    Dim k As String = DirectCast(_image, String)
                    If list.Images.ContainsKey(k) Then Return list.Images(k)
                ElseIf IsNumeric(_image) Then
                    Dim i As Integer = CInt(_image)
                    If i >= 0 AndAlso i < list.Images.Count Then Return list.Images(i)
                End If
            Catch
            End Try
            Return Nothing
        End Function

        Public Shared Function ToContentAlignment(h As HAlign) As DataGridViewContentAlignment
            Select Case h
                Case HAlign.Right : Return DataGridViewContentAlignment.MiddleRight
                Case HAlign.Center : Return DataGridViewContentAlignment.MiddleCenter
                Case Else : Return DataGridViewContentAlignment.MiddleLeft
            End Select
        End Function
    End Class

    ''' <summary>A hit-test result; the grid fills in the row and cell under the point.</summary>
    Public Class UIElement
        Private ReadOnly _contexts As New List(Of Object)
        Public Sub New(ParamArray contexts() As Object)
            For Each c As Object In contexts
                If c IsNot Nothing Then _contexts.Add(c)
            Next
        End Sub
        Friend Property Resolver As Func(Of Point, UIElement)
        ''' <summary>
        ''' This stub only calls the Resolver and gives Nothing when no Resolver is set, whereas
        ''' Infragistics searches the element's own child elements for the point.
        ''' </summary>
        Public Function ElementFromPoint(pt As Point) As UIElement
            If Resolver Is Nothing Then Return Nothing
            Return Resolver(pt)
        End Function
        ''' <summary>
        ''' This stub searches only the contexts passed to the constructor, whereas Infragistics
        ''' also looks up the element's parent chain.
        ''' </summary>
        Public Function GetContext(t As Type) As Object
            For Each c As Object In _contexts
                If t.IsInstanceOfType(c) Then Return c
            Next
            Return Nothing
        End Function
        Public Function GetContext() As Object
            Return If(_contexts.Count > 0, _contexts(_contexts.Count - 1), Nothing)
        End Function
        ''' <summary>The cell under the point, or the row when no cell.</summary>
        Public ReadOnly Property SelectableItem As Object
            Get
                Return GetContext()
            End Get
        End Property
    End Class

    Public Class UIElementEventArgs
        Inherits EventArgs
        Public Sub New(element As UIElement)
            Me.Element = element
        End Sub
        Public ReadOnly Property Element As UIElement
    End Class

    ''' <summary>List of values for a combo box tool (only constructed by the program).</summary>
    Public Class ValueList
        Public Sub New()
        End Sub
        Public Sub New(contextID As Integer)
        End Sub
        ''' <summary>
        ''' In this stub the items are a plain List(Of Object), not the Infragistics
        ''' ValueListItemsCollection.
        ''' </summary>
        Public ReadOnly Property ValueListItems As New List(Of Object)
    End Class

    Friend Module Util
        ''' <summary>Applies an Appearance's colours/font to a plain control.</summary>
        Friend Sub ApplyTo(app As Appearance, c As Control)
            If app Is Nothing Then Return
            If app.BackColor <> Color.Empty Then
                Try
                    c.BackColor = app.BackColor
                Catch ' a control that can't take a transparent back colour keeps its own
                End Try
            End If
            If app.ForeColor <> Color.Empty Then c.ForeColor = app.ForeColor
            If app.HasFont Then c.Font = app.FontData.ToFont(c.Font)
        End Sub
        Friend Function ToContentAlign(h As HAlign, v As VAlign, fallback As ContentAlignment) As ContentAlignment
            If h = HAlign.Default AndAlso v = VAlign.Default Then Return fallback
            Dim col As Integer = If(h = HAlign.Left, 0, If(h = HAlign.Right, 2, If(h = HAlign.Center, 1, (CInt(Math.Log(CInt(fallback), 2)) Mod 4))))
            Dim row As Integer = If(v = VAlign.Top, 0, If(v = VAlign.Bottom, 2, If(v = VAlign.Middle, 1, (CInt(Math.Log(CInt(fallback), 2)) \ 4))))
            Return CType(1 << (row * 4 + col), ContentAlignment)
        End Function
    End Module
End Namespace
