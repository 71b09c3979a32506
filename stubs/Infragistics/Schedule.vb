' Stand-in for Infragistics.Win.UltraWinSchedule (can't be had here): UltraCalendarInfo keeps the active
' day and the selected date ranges shared by several UltraMonthViewMulti controls, each drawing one month
' that the user picks a day in (raising AfterSelectedDateRangeChange); UltraCalendarLook holds the
' active-day appearance.
Imports System.ComponentModel
Imports System.Globalization
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinSchedule

    Public Enum DayOfWeekCaptionStyle
        [Default] = 0
        FirstLetter
        ShortDescription
        LongDescription
        NarrowText
    End Enum

    Public Class Day
        Public Sub New(d As Date)
            [Date] = d.Date
        End Sub
        Public ReadOnly Property [Date] As Date
        Public ReadOnly Property DayOfWeek As System.DayOfWeek
            Get
                Return [Date].DayOfWeek
            End Get
        End Property
        Public ReadOnly Property DayNumber As Integer
            Get
                Return [Date].Day
            End Get
        End Property
    End Class

    Public Class Month
        Public Sub New(d As Date)
            FirstDay = New Day(New Date(d.Year, d.Month, 1))
        End Sub
        Public ReadOnly Property FirstDay As Day
        Public ReadOnly Property MonthNumber As Integer
            Get
                Return FirstDay.Date.Month
            End Get
        End Property
        Public ReadOnly Property Year As Integer
            Get
                Return FirstDay.Date.Year
            End Get
        End Property
    End Class

    Public Class DateRange
        Public Sub New(startDate As Date, endDate As Date)
            Me.StartDate = startDate.Date
            Me.EndDate = endDate.Date
        End Sub
        Public ReadOnly Property StartDate As Date
        Public ReadOnly Property EndDate As Date
        Public Function Contains(d As Date) As Boolean
            Return d.Date >= StartDate AndAlso d.Date <= EndDate
        End Function
    End Class

    Public Class SelectedDateRanges
        Implements IEnumerable
        Friend Info As UltraCalendarInfo
        Friend ReadOnly List As New List(Of DateRange)
        Default Public ReadOnly Property Item(index As Integer) As DateRange
            Get
                Return List(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Function Add(d As Date) As DateRange
            Return Add(d, d)
        End Function
        Public Function Add(startDate As Date, endDate As Date) As DateRange
            Dim r As New DateRange(startDate, endDate)
            ' Only a limit of 1 changes anything here, by replacing the selection; any other value
            ' lets ranges pile up with no cap, whereas in Infragistics MaxSelectedDays bounds how
            ' many days can be selected.
            If Info.MaxSelectedDays = 1 Then List.Clear()
            List.Add(r)
            Info.SelectionChanged()
            Return r
        End Function
        Public Sub Clear()
            List.Clear()
            Info.Changed()
        End Sub
        Public Function IsSelected(d As Date) As Boolean
            Return List.Any(Function(r) r.Contains(d))
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class CalendarDataBindings
        Public Property BindingContextControl As Control
        Public Property DataSource As Object
        Public Property DataMember As String
    End Class

    Public Class UltraCalendarInfo
        Inherits Component
        Private _active As Day = New Day(Date.Today)
        Public Event AfterSelectedDateRangeChange As EventHandler
        Public Event AfterActiveDayChange As EventHandler
        Friend Event InfoChanged As EventHandler
        Friend Event ActiveDaySet As EventHandler

        Public Sub New()
            SelectedDateRanges = New SelectedDateRanges With {.Info = Me}
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property SelectedDateRanges As SelectedDateRanges
        Public ReadOnly Property DataBindingsForAppointments As New CalendarDataBindings()
        Public ReadOnly Property DataBindingsForOwners As New CalendarDataBindings()
        Public Property MaxSelectedDays As Integer = 1
        Public Property MaxAlternateSelectedDays As Integer
        ''' <summary>
        ''' Nothing reads this: the month views lay out weeks from the current culture's first day
        ''' of the week, whereas in Infragistics this setting decides which day starts each week.
        ''' </summary>
        Public Property FirstDayOfWeek As Object
        Public Property ActiveDay As Day
            Get
                Return _active
            End Get
            Set(value As Day)
                _active = If(value, New Day(Date.Today))
                RaiseEvent AfterActiveDayChange(Me, EventArgs.Empty)
                RaiseEvent ActiveDaySet(Me, EventArgs.Empty)
                Changed()
            End Set
        End Property
        Public Function GetDay(d As Date, create As Boolean) As Day
            Return New Day(d)
        End Function
        Public Function GetMonth(d As Date) As Month
            Return New Month(d)
        End Function
        Public Function GetMonth(month As Integer, year As Integer) As Month
            Return New Month(New Date(year, month, 1))
        End Function
        ''' <summary>Back to defaults: today active, nothing selected.</summary>
        Public Sub Reset()
            SelectedDateRanges.List.Clear()
            _active = New Day(Date.Today)
            Changed()
        End Sub
        Friend Sub Changed()
            RaiseEvent InfoChanged(Me, EventArgs.Empty)
        End Sub
        Friend Sub SelectionChanged()
            Changed()
            RaiseEvent AfterSelectedDateRangeChange(Me, EventArgs.Empty)
        End Sub
        ''' <summary>What a user's click on a day does: it becomes the selection and the active day.</summary>
        Public Sub SelectDay(d As Date)
            _active = New Day(d)
            SelectedDateRanges.Add(d)
        End Sub
    End Class

    Public Class UltraCalendarLook
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property ActiveDayAppearance As New Appearance()
        ''' <summary>
        ''' Only ActiveDayAppearance is read when a month view paints. This and the next three
        ''' appearances are held but never drawn, while Infragistics uses them for selected days,
        ''' today, ordinary days and month headers.
        ''' </summary>
        Public Property SelectedDayAppearance As New Appearance()
        Public Property TodayAppearance As New Appearance()
        Public Property DayAppearance As New Appearance()
        Public Property MonthHeaderAppearance As New Appearance()
        Public Property ViewStyle As Object
    End Class

    ''' <summary>One month drawn as a 7 x 6 grid of days; a click picks a day in the shared calendar info.</summary>
    Public Class UltraMonthViewMulti
        Inherits Control
        Implements ISupportInitialize
        Private _info As UltraCalendarInfo
        Private _look As UltraCalendarLook
        Private _month As Date = New Date(Date.Today.Year, Date.Today.Month, 1)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
        End Sub
        Public Property CalendarInfo As UltraCalendarInfo
            Get
                Return _info
            End Get
            Set(value As UltraCalendarInfo)
                If _info IsNot Nothing Then RemoveHandler _info.InfoChanged, AddressOf InfoChanged : RemoveHandler _info.ActiveDaySet, AddressOf ActiveDaySet
                _info = value
                If _info IsNot Nothing Then AddHandler _info.InfoChanged, AddressOf InfoChanged : AddHandler _info.ActiveDaySet, AddressOf ActiveDaySet
                Invalidate()
            End Set
        End Property
        Public Property CalendarLook As UltraCalendarLook
            Get
                Return _look
            End Get
            Set(value As UltraCalendarLook)
                _look = value : Invalidate()
            End Set
        End Property
        Public Property Appearance As New Appearance()
        Public Property YearScrollButtonAppearance As New Appearance()
        ''' <summary>
        ''' These flags and the scroll-button settings below are only stored: a click always selects
        ''' one day and no month popup or scroll button is drawn, while in Infragistics they turn
        ''' those features on.
        ''' </summary>
        Public Property AllowMonthPopup As Boolean
        Public Property AllowMonthSelection As Boolean
        Public Property AllowWeekSelection As Boolean
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CalendarAlign As ContentAlignment
        ''' <summary>
        ''' Ignored when painting, since captions always come from the culture's shortest day names,
        ''' while Infragistics picks the caption form from this style.
        ''' </summary>
        Public Property DayOfWeekCaptionStyle As DayOfWeekCaptionStyle
        Public Property MonthPadding As Size
        Public Property MonthScrollButtonsVisible As DefaultableBoolean
        Public Property YearScrollButtonsVisible As DefaultableBoolean
        Public Property TrailingDaysVisible As Boolean = True
        Public Property UseFlatMode As DefaultableBoolean
        Public Property UseAppStyling As Boolean = True
        ''' <summary>
        ''' Ignored: one month is always drawn filling the control, while in Infragistics this sets
        ''' how many months are shown in rows and columns.
        ''' </summary>
        Public Property MonthDimensions As Size = New Size(1, 1)

        ''' <summary>The month shown.</summary>
        Public ReadOnly Property FirstMonth As Month
            Get
                Return New Month(_month)
            End Get
        End Property
        Public Sub EnsureVisible(month As Month)
            If month Is Nothing Then Return
            _month = month.FirstDay.Date
            Invalidate()
        End Sub
        Public Sub EnsureVisible(day As Day)
            If day IsNot Nothing Then EnsureVisible(New Month(day.Date))
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Sub InfoChanged(sender As Object, e As EventArgs)
            Invalidate()
        End Sub
        ''' <summary>A view scrolls to an active day set from code when it shows another month.</summary>
        Private Sub ActiveDaySet(sender As Object, e As EventArgs)
            EnsureVisible(_info.ActiveDay)
        End Sub

        Private Function CalcLayout(ByRef head As Rectangle, ByRef cw As Single, ByRef ch As Single) As Single
            Dim r As Rectangle = ClientRectangle
            Dim hh As Integer = Font.Height + 6
            head = New Rectangle(r.X, r.Y, r.Width, hh)
            cw = r.Width / 7.0F
            ch = (r.Height - hh * 2) / 6.0F
            Return hh * 2
        End Function

        Private Function FirstCellDate() As Date
            Dim off As Integer = (CInt(_month.DayOfWeek) - CInt(CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek) + 7) Mod 7
            Return _month.AddDays(-off)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim back As Color = If(Appearance.BackColor <> Color.Empty AndAlso Appearance.BackColor <> Color.Transparent, Appearance.BackColor, BackColor)
            g.Clear(back)
            Dim head As Rectangle, cw, ch As Single
            Dim top As Single = CalcLayout(head, cw, ch)
            Dim dtf As DateTimeFormatInfo = CultureInfo.CurrentCulture.DateTimeFormat
            TextRenderer.DrawText(g, dtf.GetMonthName(_month.Month) & " " & _month.Year, New Font(Font, FontStyle.Bold), head, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            For i As Integer = 0 To 6
                Dim dow As DayOfWeek = CType((CInt(dtf.FirstDayOfWeek) + i) Mod 7, DayOfWeek)
                Dim rc As New Rectangle(CInt(i * cw), head.Bottom, CInt(cw), head.Height)
                TextRenderer.DrawText(g, dtf.GetShortestDayName(dow), Font, rc, SystemColors.GrayText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
            Dim active As Date = If(_info?.ActiveDay?.Date, Date.MinValue)
            Dim d As Date = FirstCellDate()
            For k As Integer = 0 To 41
                Dim inMonth As Boolean = d.Month = _month.Month
                If inMonth OrElse TrailingDaysVisible Then
                    Dim rc As New Rectangle(CInt((k Mod 7) * cw), CInt(top + (k \ 7) * ch), CInt(cw), CInt(ch))
                    Dim fc As Color = If(inMonth, ForeColor, SystemColors.GrayText)
                    Dim f As Font = Font
                    If _info IsNot Nothing AndAlso _info.SelectedDateRanges.IsSelected(d) Then
                        g.FillRectangle(SystemBrushes.Highlight, rc)
                        fc = SystemColors.HighlightText
                    End If
                    If d = active AndAlso inMonth Then
                        Dim a As Appearance = If(_look?.ActiveDayAppearance, Nothing)
                        If a IsNot Nothing Then
                            If a.BackColor <> Color.Empty AndAlso a.BackColor <> Color.Transparent Then g.FillRectangle(New SolidBrush(a.BackColor), rc)
                            If a.ForeColor <> Color.Empty Then fc = a.ForeColor
                            If a.HasFont Then f = a.FontData.ToFont(Font)
                        Else
                            f = New Font(Font, FontStyle.Bold)
                        End If
                        g.DrawRectangle(Pens.Gray, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
                    End If
                    TextRenderer.DrawText(g, d.Day.ToString(), f, rc, fc, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If
                d = d.AddDays(1)
            Next
            If BorderStyle <> UIElementBorderStyle.None Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub

        ''' <summary>The day at a point, or Nothing.</summary>
        Public Function DayFromPoint(p As Point) As Day
            Dim head As Rectangle, cw, ch As Single
            Dim top As Single = CalcLayout(head, cw, ch)
            If p.Y < top OrElse cw <= 0 OrElse ch <= 0 Then Return Nothing
            Dim col As Integer = CInt(Math.Floor(p.X / cw)), row As Integer = CInt(Math.Floor((p.Y - top) / ch))
            If col < 0 OrElse col > 6 OrElse row < 0 OrElse row > 5 Then Return Nothing
            Dim d As Date = FirstCellDate().AddDays(row * 7 + col)
            If d.Month <> _month.Month AndAlso Not TrailingDaysVisible Then Return Nothing
            Return New Day(d)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left OrElse _info Is Nothing Then Return
            Dim day As Day = DayFromPoint(e.Location)
            If day IsNot Nothing Then _info.SelectDay(day.Date)
        End Sub
    End Class
End Namespace
