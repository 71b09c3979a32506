' Stand-in for LarcomAndYoung.Windows.Forms.ReSize: a component that, while Enabled, scales the controls of
' HostContainer (position, size and font) in proportion to the host's client size, taking
' InitialHostContainerWidth/Height as the size the layout was drawn for. PreResize is raised per control
' with the proposed values, which the handler may change, or skip the control with IgnoreControl.
Imports System.ComponentModel
Imports System.Drawing

Namespace LarcomAndYoung.Windows.Forms

    Public Class ReSize
        Inherits Component

        Public Event PreResize(ControlName As String, ControlType As String, ByRef NewTop As Integer, ByRef NewLeft As Integer,
                               ByRef NewWidth As Integer, ByRef NewHeight As Integer, ByRef NewFontSize As Single,
                               ByRef IgnoreControl As Boolean, CurrentControl As Control)

        Public Property About As String
        Public Property AutoCenterFormOnLoad As Boolean
        Public Property Tag As Object
        Public Property InitialHostContainerWidth As Double
        Public Property InitialHostContainerHeight As Double

        Private Host As Control
        Private Activo, Pendiente As Boolean
        ' The host size the controls are laid out for now (0 until the first scaling: the initial size).
        Private AnchoPrevio, AltoPrevio As Double
        ' Unrounded bounds and font size of each control, so that repeated scaling does not drift.
        Private ReadOnly Exactos As New Dictionary(Of Control, Tuple(Of RectangleF, Single))

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        ' Under X11 a maximise asked for while enabled reaches the form later, after the caller has
        ' disabled the resizer again (Windows resizes at once); that one resize is still applied.
        Public Property Enabled As Boolean
            Get
                Return Activo
            End Get
            Set(value As Boolean)
                Pendiente = Activo AndAlso Not value AndAlso TypeOf Host Is Form AndAlso CType(Host, Form).WindowState = FormWindowState.Maximized AndAlso
                            Host.Width < Screen.FromControl(Host).WorkingArea.Width
                Activo = value
            End Set
        End Property

        Public Property HostContainer As Control
            Get
                Return Host
            End Get
            Set(value As Control)
                If Host Is value Then Return
                If Host IsNot Nothing Then RemoveHandler Host.Resize, AddressOf Host_Resize
                Host = value
                If Host IsNot Nothing Then AddHandler Host.Resize, AddressOf Host_Resize
            End Set
        End Property

        Private Sub Host_Resize(sender As Object, e As EventArgs)
            If Not (Activo OrElse Pendiente) OrElse InitialHostContainerWidth <= 0 OrElse InitialHostContainerHeight <= 0 Then Return
            Dim w = Host.ClientSize.Width, h = Host.ClientSize.Height
            ' Mono restores a maximised MDI child it deactivates to a collapsed size (e.g. 102x1), where Windows
            ' gives it its drawn size back: a host under a tenth of its drawn size keeps its layout as it is.
            If w < InitialHostContainerWidth / 10 OrElse h < InitialHostContainerHeight / 10 Then Return
            Pendiente = False
            If AnchoPrevio = 0 Then AnchoPrevio = InitialHostContainerWidth : AltoPrevio = InitialHostContainerHeight
            If w = AnchoPrevio AndAlso h = AltoPrevio Then Return
            Dim fx = w / AnchoPrevio, fy = h / AltoPrevio
            AnchoPrevio = w : AltoPrevio = h
            ' All new values are worked out before any is set, so a font a child inherits is not scaled twice.
            Dim cambios As New List(Of Tuple(Of Control, Rectangle, Single))
            Calcular(Host, fx, fy, cambios)
            Host.SuspendLayout()
            For Each c In cambios
                If c.Item1.Dock = DockStyle.None Then c.Item1.Bounds = c.Item2
                If c.Item3 > 0 AndAlso Math.Abs(c.Item1.Font.SizeInPoints - c.Item3) > 0.01 Then c.Item1.Font = New Font(c.Item1.Font.FontFamily, c.Item3, c.Item1.Font.Style, GraphicsUnit.Point)
            Next
            Host.ResumeLayout()
        End Sub

        Private Sub Calcular(padre As Control, fx As Double, fy As Double, cambios As List(Of Tuple(Of Control, Rectangle, Single)))
            For Each c As Control In padre.Controls
                Dim previo As Tuple(Of RectangleF, Single) = Nothing
                ' A control moved, resized or re-fonted by the program since the last scaling starts over from where it is.
                If Not Exactos.TryGetValue(c, previo) OrElse Rectangle.Round(previo.Item1) <> c.Bounds OrElse Math.Abs(previo.Item2 - c.Font.SizeInPoints) > 0.01 Then
                    previo = Tuple.Create(New RectangleF(c.Left, c.Top, c.Width, c.Height), c.Font.SizeInPoints)
                End If
                Dim r As New RectangleF(CSng(previo.Item1.X * fx), CSng(previo.Item1.Y * fy), CSng(previo.Item1.Width * fx), CSng(previo.Item1.Height * fy))
                Dim fuente = CSng(previo.Item2 * Math.Min(fx, fy))
                Dim top = CInt(Math.Round(r.Y)), left = CInt(Math.Round(r.X)), width = CInt(Math.Round(r.Width)), height = CInt(Math.Round(r.Height))
                Dim tamano = CSng(Math.Round(fuente, 2))
                Dim ignorar As Boolean
                RaiseEvent PreResize(c.Name, c.GetType().Name, top, left, width, height, tamano, ignorar, c)
                If ignorar Then Continue For
                If top <> CInt(Math.Round(r.Y)) OrElse left <> CInt(Math.Round(r.X)) OrElse width <> CInt(Math.Round(r.Width)) OrElse height <> CInt(Math.Round(r.Height)) Then r = New RectangleF(left, top, width, height)
                If tamano <> CSng(Math.Round(fuente, 2)) Then fuente = tamano
                Exactos(c) = Tuple.Create(r, fuente)
                cambios.Add(Tuple.Create(c, New Rectangle(left, top, width, height), tamano))
                ' Only plain containers are walked into; the inner parts of grids, combos and the like are theirs.
                If TypeOf c Is Panel OrElse TypeOf c Is GroupBox OrElse TypeOf c Is TabControl OrElse TypeOf c Is TabPage Then Calcular(c, fx, fy, cambios)
            Next
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then HostContainer = Nothing
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
