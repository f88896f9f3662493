' STAND-IN for the Gravitybox schedule control's objects (see Schedule.vb): only what the
' appointment book calls.
Imports System.Drawing
Imports System.IO

Namespace Gravitybox.Objects

    Public Enum GradientStyleConstants
        None
        Horizontal
    End Enum

    ''' <summary>How a part of the schedule is drawn; the control reads BackColor, BorderWidth and IsRound.</summary>
    Public Class Appearance
        Public Property Alignment As StringAlignment
        Public Property BackColor As Color = Color.White
        Public Property BackColor2 As Color
        Public Property BackGradientStyle As GradientStyleConstants
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer = 1
        Public Property FontSize As Single
        Public Property ForeColor As Color
        Public Property IsRound As Boolean
        Public Property ItemLineColor As Color
        Public Property ItemLineWidth As Integer
        Public Property Key As String
        Public Property MajorLineColor As Color
        Public Property MajorLineWidth As Integer
        Public Property MinorLineColor As Color
        Public Property MinorLineWidth As Integer
        Public Property NoFill As Boolean
    End Class

    ''' <summary>The column and row headers and the other parts the designer sets up.</summary>
    Public Class Header
        Public ReadOnly Property Appearance As New Appearance
        Public ReadOnly Property ExpandAppearance As New Appearance
        Public Property Size As Integer
        Public Property AutoFit As Boolean
        Public Property AllowExpand As Boolean
    End Class

    ''' <summary>A column of the day view, shown as the name it was added with.</summary>
    Public Class Room
        Public ReadOnly Property Text As String

        Friend Sub New(ByVal text As String)
            Me.Text = text
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class Appointment
        Public ReadOnly Property Key As String
        ''' <summary>The day the appointment is on.</summary>
        Public Property StartDate As Date
        ''' <summary>Its start; only the time of day counts.</summary>
        Public Property StartTime As Date
        ''' <summary>In minutes.</summary>
        Public Property Length As Integer
        Public Property Room As Room
        Public Property Subject As String = ""
        Public Property ToolTipText As String = ""
        Public ReadOnly Property Appearance As New Appearance

        Friend Sub New(ByVal key As String, ByVal startDate As Date, ByVal room As Room, ByVal startTime As Date, ByVal length As Integer)
            Me.Key = key
            Me.StartDate = startDate.Date
            Me.Room = room
            Me.StartTime = startTime
            Me.Length = length
        End Sub

        Friend ReadOnly Property Start As Date
            Get
                Return StartDate.Date + StartTime.TimeOfDay
            End Get
        End Property
    End Class

    Public Class RoomCollection
        Friend ReadOnly Items As New List(Of Room)
        Private ReadOnly objOwner As Gravitybox.Controls.Schedule

        Friend Sub New(ByVal owner As Gravitybox.Controls.Schedule)
            objOwner = owner
        End Sub

        Public Function Add(ByVal key As Object, ByVal text As String) As Room
            Dim objRoom As New Room(text)
            Items.Add(objRoom)
            objOwner.Changed()
            Return objRoom
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As Room
            Get
                Return Items(index)
            End Get
        End Property

        Public Sub Clear()
            Items.Clear()
            objOwner.Changed()
        End Sub
    End Class

    Public Class AppointmentCollection
        Friend ReadOnly Items As New List(Of Appointment)
        Private ReadOnly objOwner As Gravitybox.Controls.Schedule

        Friend Sub New(ByVal owner As Gravitybox.Controls.Schedule)
            objOwner = owner
        End Sub

        ''' <summary>Adds an appointment on startDate in room at startTime, length minutes long.</summary>
        Public Function Add(ByVal key As String, ByVal startDate As Date, ByVal room As Room, ByVal startTime As Date, ByVal length As Integer, ByVal ordinal As Integer) As Appointment
            Dim objAppointment As New Appointment(key, startDate, room, startTime, length)
            Items.Add(objAppointment)
            objOwner.Changed()
            Return objAppointment
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As Appointment
            Get
                Return Items(index)
            End Get
        End Property

        ''' <summary>The appointment's place in the collection, -1 when it is not in it.</summary>
        Public Function IndexOf(ByVal appointment As Appointment) As Integer
            Return Items.IndexOf(appointment)
        End Function

        Public Function IndexOf(ByVal key As String) As Integer
            Return Items.FindIndex(Function(a) a.Key = key)
        End Function

        Public Sub Clear()
            Items.Clear()
            objOwner.Changed()
        End Sub

        Friend Sub Remove(ByVal appointment As Appointment)
            Items.Remove(appointment)
            objOwner.Changed()
        End Sub

        ''' <summary>The appointment drawn at that point of the control, Nothing when there is none.</summary>
        Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As Appointment
            Return objOwner.Visibility.GetAppointmentFromCor(x, y)
        End Function

        ''' <summary>
        ''' Writes the appointments to fileName as a vCalendar 1.0 file: one VEVENT each, in local
        ''' time. The book passes False for the second argument, and nothing else is written for it.
        ''' </summary>
        Public Sub ToVCAL(ByVal fileName As String, ByVal universalTime As Boolean)
            Const strFormat As String = "yyyyMMdd\THHmmss"
            Using objWriter As New StreamWriter(fileName)
                objWriter.WriteLine("BEGIN:VCALENDAR")
                objWriter.WriteLine("VERSION:1.0")
                For Each objAppointment As Appointment In Items
                    Dim dtStart As Date = objAppointment.Start
                    Dim dtEnd As Date = dtStart.AddMinutes(objAppointment.Length)
                    objWriter.WriteLine("BEGIN:VEVENT")
                    objWriter.WriteLine("DTSTART:" & dtStart.ToString(strFormat, Globalization.CultureInfo.InvariantCulture))
                    objWriter.WriteLine("DTEND:" & dtEnd.ToString(strFormat, Globalization.CultureInfo.InvariantCulture))
                    objWriter.WriteLine("SUMMARY:" & objAppointment.Subject.Replace(vbCrLf, " ").Replace(vbLf, " "))
                    objWriter.WriteLine("END:VEVENT")
                Next
                objWriter.WriteLine("END:VCALENDAR")
            End Using
        End Sub
    End Class

    ''' <summary>A shaded stretch of a room's column, such as an employee's time off.</summary>
    Public Class ColoredArea
        Public ReadOnly Property Color As Color
        Public ReadOnly Property StartTime As Date
        Public ReadOnly Property Length As Integer
        Public ReadOnly Property Room As Room

        Friend Sub New(ByVal color As Color, ByVal startTime As Date, ByVal length As Integer, ByVal room As Room)
            Me.Color = color
            Me.StartTime = startTime
            Me.Length = length
            Me.Room = room
        End Sub
    End Class

    Public Class ColoredAreaCollection
        Friend ReadOnly Items As New List(Of ColoredArea)
        Private ReadOnly objOwner As Gravitybox.Controls.Schedule

        Friend Sub New(ByVal owner As Gravitybox.Controls.Schedule)
            objOwner = owner
        End Sub

        Public Function Add(ByVal key As Object, ByVal color As Color, ByVal startTime As Date, ByVal length As Integer, ByVal room As Room) As ColoredArea
            Dim objArea As New ColoredArea(color, startTime, length, room)
            Items.Add(objArea)
            objOwner.Changed()
            Return objArea
        End Function

        ''' <summary>Shades the room's whole column.</summary>
        Public Function Add(ByVal key As Object, ByVal color As Color, ByVal room As Room) As ColoredArea
            Return Add(key, color, objOwner.StartTime, objOwner.DayLength * 60, room)
        End Function

        Public Sub Clear()
            Items.Clear()
            objOwner.Changed()
        End Sub
    End Class

    ''' <summary>Finds what is drawn where.</summary>
    Public Class Visibility
        Private ReadOnly objOwner As Gravitybox.Controls.Schedule

        Friend Sub New(ByVal owner As Gravitybox.Controls.Schedule)
            objOwner = owner
        End Sub

        ''' <summary>The appointment drawn at the point (client coordinates), Nothing when there is none.</summary>
        Public Function GetAppointmentFromCor(ByVal x As Integer, ByVal y As Integer) As Appointment
            For Each objPair In Enumerable.Reverse(objOwner.AppointmentRectangles())
                If objPair.Value.Contains(x, y) Then Return objPair.Key
            Next
            Return Nothing
        End Function
    End Class

End Namespace

Namespace Gravitybox.Objects.EventArgs

    Public Class BeforeBaseObjectEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Public ReadOnly Property BaseObject As Appointment

        Friend Sub New(ByVal baseObject As Appointment)
            Me.BaseObject = baseObject
        End Sub
    End Class

    Public Class AfterBaseObjectEventArgs
        Inherits System.EventArgs
        Public ReadOnly Property BaseObject As Appointment

        Friend Sub New(ByVal baseObject As Appointment)
            Me.BaseObject = baseObject
        End Sub
    End Class

    Public Class AppointmentMouseEventArgs
        Inherits System.Windows.Forms.MouseEventArgs
        Public ReadOnly Property Appointment As Appointment

        Friend Sub New(ByVal appointment As Appointment, ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.Appointment = appointment
        End Sub
    End Class

    ''' <summary>A resize about to happen: the new start and length.</summary>
    Public Class AppointmentSizeEventsArgs
        Inherits BeforeBaseObjectEventArgs
        Public ReadOnly Property StartTime As Date
        Public ReadOnly Property Length As Integer

        Friend Sub New(ByVal appointment As Appointment, ByVal startTime As Date, ByVal length As Integer)
            MyBase.New(appointment)
            Me.StartTime = startTime
            Me.Length = length
        End Sub

        Public ReadOnly Property Appointment As Appointment
            Get
                Return BaseObject
            End Get
        End Property
    End Class

    ''' <summary>A move about to happen: Proposed holds the new start time and room.</summary>
    Public Class BeforeAppointmentActionEventArgs
        Inherits BeforeBaseObjectEventArgs
        Public ReadOnly Property Proposed As Appointment

        Friend Sub New(ByVal appointment As Appointment, ByVal proposed As Appointment)
            MyBase.New(appointment)
            Me.Proposed = proposed
        End Sub

        Public ReadOnly Property Appointment As Appointment
            Get
                Return BaseObject
            End Get
        End Property
    End Class

    Public Class BeforePropertyDialogEventArgs
        Inherits BeforeBaseObjectEventArgs

        Friend Sub New(ByVal appointment As Appointment)
            MyBase.New(appointment)
        End Sub
    End Class

End Namespace
