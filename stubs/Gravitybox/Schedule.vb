' STAND-IN for the Gravitybox schedule control, a commercial control that no package registry
' serves. It is a small working replacement written from what the appointment book and its
' designer use: it keeps their settings, draws the day, week and month views, and raises the
' book's events from the mouse and keyboard (click, double-click to add, drag to move, drag the
' bottom edge to resize, Delete to remove, hover for the tooltip).
Imports System.Drawing
Imports System.Windows.Forms
Imports Gravitybox.Objects
Imports Gravitybox.Objects.EventArgs

Namespace Gravitybox.Controls

    Public Class Schedule
        Inherits UserControl

        Public Enum ViewModeConstants
            Day
            Week
            Month
        End Enum

        ''' <summary>The values are minutes.</summary>
        Public Enum TimeIncrementConstants
            _5_Minutes = 5
            _15_Minutes = 15
            _30_Minutes = 30
        End Enum

        Public Enum ErrorHandlingConstants
            ShowMessageBoxes
        End Enum

        Public Event AppointmentClick(ByVal sender As Object, ByVal e As AppointmentMouseEventArgs)
        Public Event BeforePropertyDialog(ByVal sender As Object, ByVal e As BeforePropertyDialogEventArgs)
        Public Event BeforeAppointmentAdd(ByVal sender As Object, ByVal e As BeforeBaseObjectEventArgs)
        Public Event AfterAppointmentAdd(ByVal sender As Object, ByVal e As AfterBaseObjectEventArgs)
        Public Event BeforeAppointmentRemove(ByVal sender As Object, ByVal e As BeforeBaseObjectEventArgs)
        Public Event AfterAppointmentRemove(ByVal sender As Object, ByVal e As AfterBaseObjectEventArgs)
        Public Event BeforeAppointmentMove(ByVal sender As Object, ByVal e As BeforeAppointmentActionEventArgs)
        Public Event AfterAppointmentMove(ByVal sender As Object, ByVal e As AfterBaseObjectEventArgs)
        Public Event BeforeAppointmentResize(ByVal sender As Object, ByVal e As AppointmentSizeEventsArgs)
        Public Event AfterAppointmentResize(ByVal sender As Object, ByVal e As BeforeBaseObjectEventArgs)

        Private Const TimeWidth As Integer = 70
        Private Const HeaderHeight As Integer = 22
        Private Const RowHeight As Integer = 18
        Private Const EdgeHeight As Integer = 5

        Private booAutoRedraw As Boolean = True
        Private dtMinDate As Date = Date.Today
        Private enmViewMode As ViewModeConstants = ViewModeConstants.Day
        Private enmTimeIncrement As TimeIncrementConstants = TimeIncrementConstants._15_Minutes
        Private dtStartTime As Date = Date.MinValue.AddHours(8)
        Private intDayLength As Integer = 9
        Private enmFirstDayOfWeek As DayOfWeek = DayOfWeek.Sunday
        Private objSelected As Appointment
        Private objDragged As Appointment
        Private booResizing As Boolean
        Private ptDragStart, ptDragNow As Point
        Private ReadOnly objToolTip As New ToolTip

        Public ReadOnly Property RoomCollection As RoomCollection
        Public ReadOnly Property AppointmentCollection As AppointmentCollection
        Public ReadOnly Property ColoredAreaCollection As ColoredAreaCollection
        Public ReadOnly Property Visibility As Visibility
        Public Shadows ReadOnly Property Appearance As New Gravitybox.Objects.Appearance
        Public ReadOnly Property ColumnHeader As New Header With {.Size = 100}
        Public ReadOnly Property RowHeader As New Header
        Public ReadOnly Property EventHeader As New Header
        Public ReadOnly Property Selector As New Header
        Public ReadOnly Property TimeMarker As New Header
        Public ReadOnly Property DefaultAppointmentAppearance As New Gravitybox.Objects.Appearance
        Public ReadOnly Property DefaultAppointmentHeaderAppearance As New Gravitybox.Objects.Appearance
        Public ReadOnly Property SelectedAppointmentAppearance As New Gravitybox.Objects.Appearance With {.BorderWidth = 3}
        Public ReadOnly Property SelectedAppointmentHeaderAppearance As New Gravitybox.Objects.Appearance
        Public Property AllowAdd As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowSelector As Boolean = True
        Public Property AllowCopy As Boolean
        Public Property AppointmentTimeIncrement As TimeIncrementConstants = TimeIncrementConstants._15_Minutes
        Public Property EndTime As Date
        Public Property MaxDate As Date = Date.MaxValue
        Public Property ErrorHanding As ErrorHandlingConstants

        Public Sub New()
            RoomCollection = New RoomCollection(Me)
            AppointmentCollection = New AppointmentCollection(Me)
            ColoredAreaCollection = New ColoredAreaCollection(Me)
            Visibility = New Visibility(Me)
            DoubleBuffered = True
            AutoScroll = True
            SetStyle(ControlStyles.Selectable Or ControlStyles.StandardDoubleClick, True)
        End Sub

        ''' <summary>While False, changes are not drawn until it is set back or Refresh is called.</summary>
        Public Property AutoRedraw As Boolean
            Get
                Return booAutoRedraw
            End Get
            Set(ByVal value As Boolean)
                booAutoRedraw = value
                Changed()
            End Set
        End Property

        ''' <summary>The day the day view shows; the week and month views show its week or month.</summary>
        Public Property MinDate As Date
            Get
                Return dtMinDate
            End Get
            Set(ByVal value As Date)
                dtMinDate = value
                Changed()
            End Set
        End Property

        Public Property ViewMode As ViewModeConstants
            Get
                Return enmViewMode
            End Get
            Set(ByVal value As ViewModeConstants)
                enmViewMode = value
                Changed()
            End Set
        End Property

        ''' <summary>The minutes each row of the day view stands for.</summary>
        Public Property TimeIncrement As TimeIncrementConstants
            Get
                Return enmTimeIncrement
            End Get
            Set(ByVal value As TimeIncrementConstants)
                enmTimeIncrement = value
                Changed()
            End Set
        End Property

        ''' <summary>The time of day of the first row.</summary>
        Public Property StartTime As Date
            Get
                Return dtStartTime
            End Get
            Set(ByVal value As Date)
                dtStartTime = value
                Changed()
            End Set
        End Property

        ''' <summary>How many hours the day view shows.</summary>
        Public Property DayLength As Integer
            Get
                Return intDayLength
            End Get
            Set(ByVal value As Integer)
                intDayLength = value
                Changed()
            End Set
        End Property

        Public Property FirstDayOfWeek As DayOfWeek
            Get
                Return enmFirstDayOfWeek
            End Get
            Set(ByVal value As DayOfWeek)
                enmFirstDayOfWeek = value
                Changed()
            End Set
        End Property

        Friend Sub Changed()
            If booAutoRedraw Then Invalidate()
        End Sub

#Region "Layout"

        Private ReadOnly Property Rows As Integer
            Get
                Return Math.Max(1, intDayLength * 60 \ enmTimeIncrement)
            End Get
        End Property

        Private ReadOnly Property ColumnWidth As Integer
            Get
                If ColumnHeader.AutoFit AndAlso RoomCollection.Items.Count > 0 Then
                    Return Math.Max(60, (ClientSize.Width - TimeWidth - SystemInformation.VerticalScrollBarWidth) \ RoomCollection.Items.Count)
                End If
                Return Math.Max(60, ColumnHeader.Size)
            End Get
        End Property

        ''' <summary>The days the current view shows, in order.</summary>
        Private Function ShownDays() As List(Of Date)
            Dim lstDays As New List(Of Date)
            Dim dtFirst As Date = dtMinDate.Date
            Dim intCount As Integer = 1
            If enmViewMode = ViewModeConstants.Week Then
                dtFirst = dtFirst.AddDays(-((dtFirst.DayOfWeek - enmFirstDayOfWeek + 7) Mod 7))
                intCount = 7
            ElseIf enmViewMode = ViewModeConstants.Month Then
                dtFirst = New Date(dtFirst.Year, dtFirst.Month, 1)
                intCount = Date.DaysInMonth(dtFirst.Year, dtFirst.Month)
            End If
            For i As Integer = 0 To intCount - 1
                lstDays.Add(dtFirst.AddDays(i))
            Next
            Return lstDays
        End Function

        ''' <summary>The box of one day in the week and month views (client coordinates).</summary>
        Private Function DayCell(ByVal day As Date) As Rectangle
            Dim intWidth As Integer = Math.Max(40, ClientSize.Width \ 7)
            If enmViewMode = ViewModeConstants.Week Then
                Dim intColumn As Integer = (day.DayOfWeek - enmFirstDayOfWeek + 7) Mod 7
                Return New Rectangle(intColumn * intWidth, HeaderHeight, intWidth, ClientSize.Height - HeaderHeight)
            End If
            Dim dtFirst As New Date(day.Year, day.Month, 1)
            Dim intOffset As Integer = (dtFirst.DayOfWeek - enmFirstDayOfWeek + 7) Mod 7 + day.Day - 1
            Dim intHeight As Integer = Math.Max(40, (ClientSize.Height - HeaderHeight) \ 6)
            Return New Rectangle((intOffset Mod 7) * intWidth, HeaderHeight + (intOffset \ 7) * intHeight, intWidth, intHeight)
        End Function

        ''' <summary>The box of a stretch of a room's column in the day view (client coordinates).</summary>
        Private Function SlotRectangle(ByVal room As Room, ByVal startTime As Date, ByVal length As Integer) As Rectangle
            Dim intColumn As Integer = RoomCollection.Items.IndexOf(room)
            Dim dblMinutes As Double = (startTime.TimeOfDay - dtStartTime.TimeOfDay).TotalMinutes
            Return New Rectangle(AutoScrollPosition.X + TimeWidth + intColumn * ColumnWidth,
                                 AutoScrollPosition.Y + HeaderHeight + CInt(dblMinutes * RowHeight / enmTimeIncrement),
                                 ColumnWidth, Math.Max(RowHeight \ 2, CInt(length * RowHeight / enmTimeIncrement)))
        End Function

        ''' <summary>Each appointment that the current view shows, with the box it is drawn in.</summary>
        Friend Function AppointmentRectangles() As List(Of KeyValuePair(Of Appointment, Rectangle))
            Dim lstBoxes As New List(Of KeyValuePair(Of Appointment, Rectangle))
            If enmViewMode = ViewModeConstants.Day Then
                For Each objAppointment In AppointmentCollection.Items
                    If objAppointment.StartDate = dtMinDate.Date AndAlso RoomCollection.Items.Contains(objAppointment.Room) Then
                        lstBoxes.Add(New KeyValuePair(Of Appointment, Rectangle)(objAppointment, SlotRectangle(objAppointment.Room, objAppointment.StartTime, objAppointment.Length)))
                    End If
                Next
            Else
                For Each dtDay In ShownDays()
                    Dim rctCell As Rectangle = DayCell(dtDay)
                    Dim intLine As Integer = 0
                    For Each objAppointment In AppointmentCollection.Items.Where(Function(a) a.StartDate = dtDay).OrderBy(Function(a) a.StartTime.TimeOfDay)
                        lstBoxes.Add(New KeyValuePair(Of Appointment, Rectangle)(objAppointment, New Rectangle(rctCell.X + 2, rctCell.Y + 18 + intLine * 16, rctCell.Width - 4, 15)))
                        intLine += 1
                    Next
                Next
            End If
            Return lstBoxes
        End Function

        ''' <summary>The room and time of the day-view slot at a point, False outside the grid.</summary>
        Private Function SlotAt(ByVal pt As Point, ByRef room As Room, ByRef time As Date) As Boolean
            Dim intX As Integer = pt.X - AutoScrollPosition.X - TimeWidth
            Dim intY As Integer = pt.Y - AutoScrollPosition.Y - HeaderHeight
            If enmViewMode <> ViewModeConstants.Day OrElse intX < 0 OrElse intY < 0 Then Return False
            Dim intColumn As Integer = intX \ ColumnWidth
            Dim intMinutes As Integer = (intY \ RowHeight) * enmTimeIncrement
            If intColumn >= RoomCollection.Items.Count OrElse intMinutes >= intDayLength * 60 Then Return False
            Dim intStep As Integer = Math.Max(1, CInt(AppointmentTimeIncrement))
            room = RoomCollection.Items(intColumn)
            time = dtMinDate.Date + dtStartTime.TimeOfDay.Add(TimeSpan.FromMinutes((intMinutes \ intStep) * intStep))
            Return True
        End Function

#End Region

#Region "Drawing"

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim objSize As Size = Size.Empty
            If enmViewMode = ViewModeConstants.Day Then
                objSize = New Size(TimeWidth + RoomCollection.Items.Count * ColumnWidth, HeaderHeight + Rows * RowHeight)
            End If
            If AutoScrollMinSize <> objSize Then AutoScrollMinSize = objSize
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Using objBorder As New Pen(Color.Silver)
                If enmViewMode = ViewModeConstants.Day Then
                    PaintDay(g, objBorder)
                Else
                    For Each dtDay In ShownDays()
                        Dim rctCell As Rectangle = DayCell(dtDay)
                        g.DrawRectangle(objBorder, rctCell)
                        g.DrawString(dtDay.ToString("ddd d", Globalization.CultureInfo.InvariantCulture), Font, Brushes.Black, rctCell.X + 2, rctCell.Y + 2)
                    Next
                    If enmViewMode = ViewModeConstants.Week Then
                        g.DrawString(ShownDays()(0).ToString("D"), Font, Brushes.Black, 2, 4)
                    Else
                        g.DrawString(dtMinDate.ToString("MMMM yyyy"), Font, Brushes.Black, 2, 4)
                    End If
                End If
            End Using
            For Each objPair In AppointmentRectangles()
                PaintAppointment(g, objPair.Key, objPair.Value)
            Next
            If objDragged IsNot Nothing AndAlso ptDragNow <> ptDragStart Then
                Dim rctGhost As Rectangle = DraggedTo()
                If Not rctGhost.IsEmpty Then
                    Using objPen As New Pen(Color.Black) With {.DashStyle = Drawing2D.DashStyle.Dash}
                        g.DrawRectangle(objPen, rctGhost)
                    End Using
                End If
            End If
        End Sub

        Private Sub PaintDay(ByVal g As Graphics, ByVal objBorder As Pen)
            Dim intLeft As Integer = AutoScrollPosition.X + TimeWidth
            Dim intTop As Integer = AutoScrollPosition.Y + HeaderHeight
            For i As Integer = 0 To Rows - 1
                Dim dtRow As Date = dtStartTime.AddMinutes(i * enmTimeIncrement)
                Dim intY As Integer = intTop + i * RowHeight
                g.DrawLine(objBorder, intLeft, intY, intLeft + RoomCollection.Items.Count * ColumnWidth, intY)
                If dtRow.Minute = 0 OrElse enmTimeIncrement >= 30 Then
                    g.DrawString(dtRow.ToString("h:mm tt", Globalization.CultureInfo.InvariantCulture), Font, Brushes.Black, AutoScrollPosition.X + 2, intY + 2)
                End If
            Next
            For Each objArea In ColoredAreaCollection.Items.Where(Function(a) RoomCollection.Items.Contains(a.Room))
                Using objBrush As New SolidBrush(objArea.Color)
                    g.FillRectangle(objBrush, SlotRectangle(objArea.Room, objArea.StartTime, objArea.Length))
                End Using
            Next
            For i As Integer = 0 To RoomCollection.Items.Count - 1
                Dim rctHeader As New Rectangle(intLeft + i * ColumnWidth, AutoScrollPosition.Y, ColumnWidth, HeaderHeight)
                Using objBrush As New SolidBrush(ColumnHeader.Appearance.BackColor)
                    g.FillRectangle(objBrush, rctHeader)
                End Using
                g.DrawRectangle(objBorder, rctHeader)
                g.DrawString(RoomCollection.Items(i).Text, Font, Brushes.Black, rctHeader, New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center})
                g.DrawLine(objBorder, rctHeader.Right, intTop, rctHeader.Right, intTop + Rows * RowHeight)
            Next
        End Sub

        Private Sub PaintAppointment(ByVal g As Graphics, ByVal appointment As Appointment, ByVal box As Rectangle)
            Dim clrBack As Color = appointment.Appearance.BackColor
            If clrBack.A = 0 Then clrBack = Color.White
            Using objBrush As Brush = If(appointment.Appearance.BackGradientStyle = GradientStyleConstants.Horizontal AndAlso box.Width > 0 AndAlso box.Height > 0,
                    CType(New Drawing2D.LinearGradientBrush(box, Color.White, clrBack, Drawing2D.LinearGradientMode.Horizontal), Brush), New SolidBrush(clrBack))
                g.FillRectangle(objBrush, box)
            End Using
            Dim intBorder As Integer = If(appointment Is objSelected, SelectedAppointmentAppearance.BorderWidth, 1)
            Using objPen As New Pen(Color.DimGray, intBorder)
                g.DrawRectangle(objPen, box)
            End Using
            Dim strText As String = appointment.Subject
            If enmViewMode <> ViewModeConstants.Day Then strText = appointment.StartTime.ToString("h:mm ", Globalization.CultureInfo.InvariantCulture) & strText
            g.DrawString(strText, Font, Brushes.Black, box)
        End Sub

#End Region

#Region "Mouse and keyboard"

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If e.Button <> MouseButtons.Left Then Exit Sub
            Dim objPair = AppointmentRectangles().LastOrDefault(Function(p) p.Value.Contains(e.Location))
            objSelected = objPair.Key
            If objSelected Is Nothing Then
                Changed()
                Exit Sub
            End If
            If enmViewMode = ViewModeConstants.Day Then
                objDragged = objSelected
                booResizing = e.Y >= objPair.Value.Bottom - EdgeHeight
                ptDragStart = e.Location
                ptDragNow = e.Location
            End If
            Changed()
            RaiseEvent AppointmentClick(Me, New AppointmentMouseEventArgs(objSelected, e))
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If objDragged IsNot Nothing AndAlso e.Button = MouseButtons.Left Then
                ptDragNow = e.Location
                Changed()
                Exit Sub
            End If
            ' The form fills the tooltip text in its own MouseMove handler, raised above.
            Dim objHovered As Appointment = Visibility.GetAppointmentFromCor(e.X, e.Y)
            Dim strTip As String = If(objHovered Is Nothing, "", objHovered.ToolTipText)
            If objToolTip.GetToolTip(Me) <> strTip Then objToolTip.SetToolTip(Me, strTip)
        End Sub

        ''' <summary>The box the dragged appointment would take at the pointer, empty outside the grid.</summary>
        Private Function DraggedTo() As Rectangle
            Dim objRoom As Room = Nothing
            Dim dtTime As Date
            If booResizing Then
                If Not SlotAt(New Point(ptDragStart.X, ptDragNow.Y + RowHeight \ 2), objRoom, dtTime) Then Return Rectangle.Empty
                Return SlotRectangle(objDragged.Room, objDragged.StartTime, NewLength(objDragged, dtTime))
            End If
            If Not SlotAt(ptDragNow, objRoom, dtTime) Then Return Rectangle.Empty
            Return SlotRectangle(objRoom, dtTime, objDragged.Length)
        End Function

        ''' <summary>The length that ends the dragged appointment at endTime, one step at least.</summary>
        Private Function NewLength(ByVal appointment As Appointment, ByVal endTime As Date) As Integer
            Dim intStep As Integer = Math.Max(1, CInt(AppointmentTimeIncrement))
            Return Math.Max(intStep, CInt((endTime.TimeOfDay - appointment.StartTime.TimeOfDay).TotalMinutes))
        End Function

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            Dim objAppointment As Appointment = objDragged
            objDragged = Nothing
            MyBase.OnMouseUp(e)
            If objAppointment Is Nothing OrElse Math.Abs(e.Y - ptDragStart.Y) + Math.Abs(e.X - ptDragStart.X) < 4 Then
                Changed()
                Exit Sub
            End If
            Dim objRoom As Room = Nothing
            Dim dtTime As Date
            If booResizing Then
                If SlotAt(New Point(ptDragStart.X, e.Y + RowHeight \ 2), objRoom, dtTime) Then
                    Dim intLength As Integer = NewLength(objAppointment, dtTime)
                    Dim dtStart As Date = objAppointment.StartDate + objAppointment.StartTime.TimeOfDay
                    Dim objBefore As New AppointmentSizeEventsArgs(objAppointment, dtStart, intLength)
                    RaiseEvent BeforeAppointmentResize(Me, objBefore)
                    If Not objBefore.Cancel Then
                        objAppointment.Length = intLength
                        RaiseEvent AfterAppointmentResize(Me, New BeforeBaseObjectEventArgs(objAppointment))
                    End If
                End If
            ElseIf AllowMove AndAlso SlotAt(e.Location, objRoom, dtTime) AndAlso
                    (objRoom IsNot objAppointment.Room OrElse dtTime.TimeOfDay <> objAppointment.StartTime.TimeOfDay) Then
                Dim objProposed As New Appointment(objAppointment.Key, objAppointment.StartDate, objRoom, dtTime, objAppointment.Length)
                Dim objBefore As New BeforeAppointmentActionEventArgs(objAppointment, objProposed)
                RaiseEvent BeforeAppointmentMove(Me, objBefore)
                If Not objBefore.Cancel Then
                    objAppointment.Room = objRoom
                    objAppointment.StartTime = dtTime
                    RaiseEvent AfterAppointmentMove(Me, New AfterBaseObjectEventArgs(objAppointment))
                End If
            End If
            Changed()
        End Sub

        ''' <summary>
        ''' On an appointment: the property dialog, which the form cancels. On an empty day-view
        ''' slot: adds an appointment there, then raises MouseDoubleClick so the form finds it.
        ''' </summary>
        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            objDragged = Nothing
            Dim objHit As Appointment = Visibility.GetAppointmentFromCor(e.X, e.Y)
            Dim objRoom As Room = Nothing
            Dim dtTime As Date
            If objHit IsNot Nothing Then
                RaiseEvent BeforePropertyDialog(Me, New BeforePropertyDialogEventArgs(objHit))
            ElseIf AllowAdd AndAlso SlotAt(e.Location, objRoom, dtTime) Then
                Dim objBefore As New BeforeBaseObjectEventArgs(Nothing)
                RaiseEvent BeforeAppointmentAdd(Me, objBefore)
                If Not objBefore.Cancel Then
                    objSelected = AppointmentCollection.Add(Guid.NewGuid().ToString(), dtTime, objRoom, dtTime, Math.Max(1, CInt(AppointmentTimeIncrement)), AppointmentCollection.Items.Count)
                    RaiseEvent AfterAppointmentAdd(Me, New AfterBaseObjectEventArgs(objSelected))
                End If
            End If
            MyBase.OnMouseDoubleClick(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode <> Keys.Delete OrElse objSelected Is Nothing Then Exit Sub
            Dim objAppointment As Appointment = objSelected
            Dim objBefore As New BeforeBaseObjectEventArgs(objAppointment)
            RaiseEvent BeforeAppointmentRemove(Me, objBefore)
            If objBefore.Cancel Then Exit Sub
            objSelected = Nothing
            AppointmentCollection.Remove(objAppointment)
            RaiseEvent AfterAppointmentRemove(Me, New AfterBaseObjectEventArgs(objAppointment))
        End Sub

#End Region

    End Class

End Namespace
