' Stand-in for Infragistics.Win.Misc, .UltraWinEditors, .UltraWinProgressBar and .UltraWinToolTip
' (can't be had here): UltraButton, UltraPanel, UltraGroupBox, UltraLabel, UltraGridBagLayoutPanel,
' UltraRadioButton, UltraProgressBar and UltraToolTipManager as the ordinary Windows Forms controls,
' honouring the Appearance colours, font, alignment and image; button/border styles are accepted and ignored.
Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.Misc

    Public Enum GroupBoxBorderStyle
        [Default] = 0
        Etched
        HeaderLinked
        Rounded4Bold
        RoundedCompleteEdge3D
        None
    End Enum
    Public Enum GroupBoxCaptionAlignment
        [Default] = 0
        Near
        Center
        Far
    End Enum
    Public Enum GroupBoxHeaderPosition
        [Default] = 0
        TopOnBorder
        TopInsideBorder
    End Enum
    Public Enum GroupBoxViewStyle
        [Default] = 0
        Office2003
    End Enum

    Public Class UltraButton
        Inherits Button
        Private _app As Appearance
        Public Property Appearance As Appearance
            Get
                If _app Is Nothing Then Me.Appearance = New Appearance()
                Return _app
            End Get
            Set(value As Appearance)
                If _app IsNot Nothing Then RemoveHandler _app.PropertyChanged, AddressOf AppChanged
                _app = value
                If _app IsNot Nothing Then AddHandler _app.PropertyChanged, AddressOf AppChanged
                AppChanged(Nothing, Nothing)
            End Set
        End Property
        Private Sub AppChanged(sender As Object, e As EventArgs)
            If _app Is Nothing Then Return
            Util.ApplyTo(_app, Me)
            Dim img As Image = _app.GetImage(Nothing)
            If img IsNot Nothing Then Image = img : TextImageRelation = TextImageRelation.ImageBeforeText
            TextAlign = Util.ToContentAlign(_app.TextHAlign, _app.TextVAlign, ContentAlignment.MiddleCenter)
        End Sub
        ''' <summary>
        ''' Hot-track and pressed appearances are only stored here and never read, whereas the real
        ''' control switches to them while the mouse is over the button or it is pressed.
        ''' </summary>
        Public Property HotTrackAppearance As Appearance
        Public Property PressedAppearance As Appearance
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property UseFlatMode As DefaultableBoolean
        Public Property UseOsThemes As DefaultableBoolean
        Public Property UseAppStyling As Boolean = True
        Public Property WrapText As Boolean = True
        Public Property ShowFocusRect As Boolean = True
        Public Property ShowOutline As Boolean = True
        Public Property ImageSize As Size
    End Class

    ''' <summary>The inner area of an UltraPanel that holds its child controls.</summary>
    Public Class UltraPanelClientArea
        Inherits Panel
    End Class

    Public Class UltraPanel
        Inherits Panel
        Private _app As Appearance
        Public ReadOnly Property ClientArea As New UltraPanelClientArea With {.Dock = DockStyle.Fill}
        Public Sub New()
            Controls.Add(ClientArea)
            AddHandler ClientArea.MouseEnter, Sub(s, e) OnMouseEnter(e)
            AddHandler ClientArea.MouseLeave, Sub(s, e) OnMouseLeave(e)
            AddHandler ClientArea.Click, Sub(s, e) OnClick(e)
        End Sub
        Public Property Appearance As Appearance
            Get
                If _app Is Nothing Then Me.Appearance = New Appearance()
                Return _app
            End Get
            Set(value As Appearance)
                If _app IsNot Nothing Then RemoveHandler _app.PropertyChanged, AddressOf AppChanged
                _app = value
                If _app IsNot Nothing Then AddHandler _app.PropertyChanged, AddressOf AppChanged
                AppChanged(Nothing, Nothing)
            End Set
        End Property
        Private Sub AppChanged(sender As Object, e As EventArgs)
            If _app Is Nothing Then Return
            Util.ApplyTo(_app, Me)
            Dim img As Image = _app.GetImage(Nothing)
            If img IsNot Nothing Then ClientArea.BackgroundImage = img
        End Sub
        Public Shadows Property BorderStyle As UIElementBorderStyle
            Get
                Return _border
            End Get
            Set(value As UIElementBorderStyle)
                _border = value
                MyBase.BorderStyle = If(value = UIElementBorderStyle.None OrElse value = UIElementBorderStyle.Default, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
        Private _border As UIElementBorderStyle
        Public Property UseFlatMode As DefaultableBoolean
        Public Property UseAppStyling As Boolean = True
    End Class

    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize
        Private _app As Appearance
        Public Property Appearance As Appearance
            Get
                If _app Is Nothing Then Me.Appearance = New Appearance()
                Return _app
            End Get
            Set(value As Appearance)
                If _app IsNot Nothing Then RemoveHandler _app.PropertyChanged, AddressOf AppChanged
                _app = value
                If _app IsNot Nothing Then AddHandler _app.PropertyChanged, AddressOf AppChanged
                AppChanged(Nothing, Nothing)
            End Set
        End Property
        Private Sub AppChanged(sender As Object, e As EventArgs)
            Util.ApplyTo(_app, Me)
        End Sub
        Public Shadows Property BorderStyle As GroupBoxBorderStyle
        Public Property CaptionAlignment As GroupBoxCaptionAlignment
        Public Property HeaderAppearance As Appearance
        Public Property ContentAreaAppearance As Appearance
        Public Property HeaderPosition As GroupBoxHeaderPosition
        Public Property ViewStyle As GroupBoxViewStyle
        Public Property UseAppStyling As Boolean = True
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraLabel
        Inherits Label
        Private _app As Appearance
        Public Property Appearance As Appearance
            Get
                If _app Is Nothing Then Me.Appearance = New Appearance()
                Return _app
            End Get
            Set(value As Appearance)
                If _app IsNot Nothing Then RemoveHandler _app.PropertyChanged, AddressOf AppChanged
                _app = value
                If _app IsNot Nothing Then AddHandler _app.PropertyChanged, AddressOf AppChanged
                AppChanged(Nothing, Nothing)
            End Set
        End Property
        Private Sub AppChanged(sender As Object, e As EventArgs)
            If _app Is Nothing Then Return
            Util.ApplyTo(_app, Me)
            Dim img As Image = _app.GetImage(Nothing)
            If img IsNot Nothing Then Image = img
            TextAlign = Util.ToContentAlign(_app.TextHAlign, _app.TextVAlign, ContentAlignment.TopLeft)
        End Sub
        Public Property BorderStyleInner As UIElementBorderStyle
        Public Property BorderStyleOuter As UIElementBorderStyle
        Public Property ImageTransparentColor As Color
        Public Property UseAppStyling As Boolean = True
        Public Property WrapText As Boolean = True
    End Class

    ''' <summary>
    ''' Child controls are not placed in a grid-bag layout here: this acts as a plain Panel, so each
    ''' child sits where its own Location, Dock and Anchor put it.
    ''' </summary>
    Public Class UltraGridBagLayoutPanel
        Inherits Panel
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinEditors
    Public Class UltraRadioButton
        Inherits RadioButton
        Implements ISupportInitialize
        Private _app As Appearance
        Public Shadows Property Appearance As Appearance
            Get
                If _app Is Nothing Then Me.Appearance = New Appearance()
                Return _app
            End Get
            Set(value As Appearance)
                If _app IsNot Nothing Then RemoveHandler _app.PropertyChanged, AddressOf AppChanged
                _app = value
                If _app IsNot Nothing Then AddHandler _app.PropertyChanged, AddressOf AppChanged
                AppChanged(Nothing, Nothing)
            End Set
        End Property
        Private Sub AppChanged(sender As Object, e As EventArgs)
            Util.ApplyTo(_app, Me)
        End Sub
        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property
        Public Property UseAppStyling As Boolean = True
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinProgressBar
    Public Class UltraProgressBar
        Inherits ProgressBar
        Private _app As Appearance
        Public Property Appearance As Appearance
            Get
                If _app Is Nothing Then _app = New Appearance()
                Return _app
            End Get
            Set(value As Appearance)
                ' Unlike the other controls in this stub, no PropertyChanged handler is attached,
                ' so only the BackColor held at assignment is copied. Later edits to the
                ' appearance and FillAppearance change nothing here, whereas the real bar repaints
                ' from them.
                _app = value
                If _app IsNot Nothing AndAlso _app.BackColor <> Color.Empty AndAlso _app.BackColor <> Color.Transparent Then BackColor = _app.BackColor
            End Set
        End Property
        Public Property FillAppearance As Appearance
        Public Shadows Property BorderStyle As UIElementBorderStyle
        Public Property UseAppStyling As Boolean = True
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinToolTip
    Public Class UltraToolTipInfo
        Public Sub New()
        End Sub
        Public Sub New(toolTipText As String, toolTipImage As ToolTipImage, toolTipTitle As String, enabled As DefaultableBoolean)
            Me.ToolTipText = toolTipText
            Me.ToolTipImage = toolTipImage
            Me.ToolTipTitle = toolTipTitle
            Me.Enabled = enabled
        End Sub
        Public Property ToolTipText As String
        Public Property ToolTipTitle As String
        Public Property ToolTipImage As ToolTipImage
        Public Property Enabled As DefaultableBoolean
    End Class

    ''' <summary>Tool tips per control, shown with a System.Windows.Forms.ToolTip.</summary>
    Public Class UltraToolTipManager
        Inherits Component
        Private ReadOnly _tip As New ToolTip()
        Private ReadOnly _infos As New Dictionary(Of Control, UltraToolTipInfo)
        Private _shownOn As Control
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property ContainingControl As ContainerControl
        Public Property DisplayStyle As ToolTipDisplayStyle
        Public Property ToolTipImage As ToolTipImage
        ''' <summary>
        ''' InitialDelay is never passed to the inner ToolTip, which keeps its own default delay,
        ''' unlike the real manager.
        ''' </summary>
        Public Property InitialDelay As Integer = 500
        Public Property AutoPopDelay As Integer = 5000
        Public Sub SetUltraToolTip(control As Control, info As UltraToolTipInfo)
            _infos(control) = info
            Dim isOn As Boolean = info IsNot Nothing AndAlso info.Enabled <> DefaultableBoolean.False
            _tip.SetToolTip(control, If(isOn, info.ToolTipText, Nothing))
            ' The title is set on the one ToolTip shared by every control, so the last call's
            ' title shows for all of them; the real manager keeps a title for each control.
            _tip.ToolTipTitle = If(isOn AndAlso info.ToolTipTitle IsNot Nothing, info.ToolTipTitle, "")
        End Sub
        ''' <summary>
        ''' Edits to the returned info reach the hover tip only through a later SetUltraToolTip
        ''' call, or an explicit ShowToolTip, whereas the real manager picks them up directly.
        ''' </summary>
        Public Function GetUltraToolTip(control As Control) As UltraToolTipInfo
            Dim info As UltraToolTipInfo = Nothing
            If Not _infos.TryGetValue(control, info) Then
                info = New UltraToolTipInfo()
                _infos(control) = info
            End If
            Return info
        End Function
        Public Sub ShowToolTip(control As Control)
            Dim info As UltraToolTipInfo = Nothing
            If control Is Nothing OrElse Not _infos.TryGetValue(control, info) OrElse info Is Nothing Then Return
            If info.Enabled = DefaultableBoolean.False OrElse String.IsNullOrEmpty(info.ToolTipText) Then Return
            HideToolTip()
            Dim p As Point = control.PointToClient(Control.MousePosition)
            _tip.Show(info.ToolTipText, control, p.X + 12, p.Y + 18, AutoPopDelay)
            _shownOn = control
        End Sub
        Public Sub HideToolTip()
            If _shownOn IsNot Nothing Then
                Try
                    _tip.Hide(_shownOn)
                Catch
                End Try
                _shownOn = Nothing
            End If
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
