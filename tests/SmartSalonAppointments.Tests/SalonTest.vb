Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Mono.Data.Sqlite
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test works in a new working folder holding a copy of a database that the update tool
''' (ElreTro.exe, run once) has updated, and starts as the program does: the splash's Load sets
''' the shared variables and seeds the settings.
''' </summary>
Public MustInherit Class SalonTest
    Implements IDisposable

    Private Shared ReadOnly objTemplate As New Lazy(Of String)(AddressOf MakeTemplate)
    Protected ReadOnly Folder As String
    Protected ReadOnly Messages As New List(Of String)
    Private ReadOnly lstTimers As New List(Of Timer)

    Private Shared Function MakeTemplate() As String
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "salon-template-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(strFolder, "C:/SYSAFENApps/db"))
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(strFolder, "C:/SYSAFENApps/db/SYSAFENApps.sdf"))
            cn.Open()
            Call New SqliteCommand("CREATE TABLE SettingsMain (ID INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL)", cn).ExecuteNonQuery()
        End Using
        Dim strRoot As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(SalonTest).Assembly.Location), "../../../../.."))
        Dim objStart As New ProcessStartInfo("mono", """" & Path.Combine(strRoot, "001_ElreTro/src/bin/Debug/net48/ElreTro.exe") & """")
        objStart.WorkingDirectory = strFolder
        objStart.UseShellExecute = False
        ' Under Mono, an X display first opened after a Process.Start is sometimes reset by the X
        ' server; open it before, as the program does before its single-instance check.
        Dim objContext As New WindowsFormsSynchronizationContext
        Using objProcess As Process = Process.Start(objStart)
            objProcess.WaitForExit()
        End Using
        Return Path.Combine(strFolder, "C:/SYSAFENApps/db/SYSAFENApps.sdf")
    End Function

    Protected Sub New(Optional ByVal booStart As Boolean = True)
        Folder = Path.Combine(Path.GetTempPath(), "salon-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Folder, "C:/SYSAFENApps/db"))
        File.Copy(objTemplate.Value, Path.Combine(Folder, "C:/SYSAFENApps/db/SYSAFENApps.sdf"))
        Environment.CurrentDirectory = Folder
        If booStart Then
            Dim objSplash As New frmToolsSplash
            objSplash.Show()
            objSplash.Close()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        lstTimers.ForEach(Sub(t) t.Dispose())
        For Each objForm In Application.OpenForms.Cast(Of Form)().ToList()
            If Not TypeOf objForm Is frmMain Then objForm.Dispose()
        Next
    End Sub

    ''' <summary>The program's default form instances, through which its forms reach each other.</summary>
    Friend Shared ReadOnly Property Forms As Smart_Salon_Appointments.My.MyProject.MyForms
        Get
            Return Smart_Salon_Appointments.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The program's log, as LogError writes it in the working folder; empty when none.</summary>
    Protected Function LogLines() As String()
        Dim strFile As String = Path.Combine(Folder, strPublicLogFileLocation & "\" & strPublicAppName & " LogFile.log")
        Return If(File.Exists(strFile), File.ReadAllLines(strFile), New String() {})
    End Function

    Protected Function Query(ByVal strSQL As String) As List(Of Object())
        Dim lstRows As New List(Of Object())
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "C:/SYSAFENApps/db/SYSAFENApps.sdf"))
            cn.Open()
            Using dr = New SqliteCommand(strSQL, cn).ExecuteReader()
                While dr.Read()
                    Dim arrRow(dr.FieldCount - 1) As Object
                    For i As Integer = 0 To dr.FieldCount - 1
                        ' Date text that SQLite's reader cannot read as a date comes back as text.
                        Try
                            arrRow(i) = dr.GetValue(i)
                        Catch ex As FormatException
                            arrRow(i) = dr.GetString(i)
                        End Try
                    Next
                    lstRows.Add(arrRow)
                End While
            End Using
        End Using
        Return lstRows
    End Function

    <DllImport("libc")>
    Private Shared Function readlink(ByVal strPath As String, ByVal arrBuffer As Byte(), ByVal intSize As IntPtr) As IntPtr
    End Function

    ''' <summary>How many files the process holds open on the working folder's database.</summary>
    Protected Function OpenDatabaseHandles() As Integer
        Dim strDatabase As String = Path.Combine(Folder, "C:/SYSAFENApps/db/SYSAFENApps.sdf")
        Dim arrBuffer(4095) As Byte
        Return Directory.GetFiles("/proc/self/fd").Count(Function(f)
                                                             Dim intLength As Integer = readlink(f, arrBuffer, New IntPtr(arrBuffer.Length)).ToInt32()
                                                             Return intLength > 0 AndAlso Text.Encoding.UTF8.GetString(arrBuffer, 0, intLength) = strDatabase
                                                         End Function)
    End Function

    Protected Sub Execute(ByVal strSQL As String)
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "C:/SYSAFENApps/db/SYSAFENApps.sdf"))
            cn.Open()
            Call New SqliteCommand(strSQL, cn).ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs act on the first visible form of type T once a modal loop shows it, for the dialogs
    ''' that ShowDialog opens while the test waits.
    ''' </summary>
    Protected Sub WhenShown(Of T As Form)(ByVal act As Action(Of T), Optional ByVal fits As Func(Of T, Boolean) = Nothing)
        Dim objTimer As New Timer With {.Interval = 50}
        lstTimers.Add(objTimer)
        AddHandler objTimer.Tick, Sub()
                                      Dim objForm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso (fits Is Nothing OrElse fits(f)))
                                      If objForm Is Nothing Then Exit Sub
                                      objTimer.Stop()
                                      act(objForm)
                                  End Sub
        objTimer.Start()
    End Sub

    ''' <summary>Answers every message box with the named button, else its first, keeping its text in Messages.</summary>
    Protected Sub AnswerMessageBoxes(Optional ByVal strButton As String = Nothing)
        Dim objTimer As New Timer With {.Interval = 50}
        lstTimers.Add(objTimer)
        AddHandler objTimer.Tick, Sub()
                                      For Each objForm In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible).ToList()
                                          Messages.Add(CStr(objForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objForm)))
                                          Dim arrButtons = CType(objForm.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objForm), Button())
                                          Dim lstButtons = arrButtons.Where(Function(b) b IsNot Nothing).ToList()
                                          Dim objAnswer As Button = lstButtons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = strButton)
                                          If objAnswer Is Nothing Then objAnswer = lstButtons.First()
                                          objAnswer.PerformClick()
                                      Next
                                  End Sub
        objTimer.Start()
    End Sub

    ''' <summary>Calls one of the control's protected mouse or key handlers, as the user's input does.</summary>
    Protected Shared Sub Input(ByVal objControl As Control, ByVal strHandler As String, ByVal objArgs As EventArgs)
        GetType(Control).GetMethod(strHandler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objControl, New Object() {objArgs})
    End Sub

    Protected Shared Function Mouse(ByVal x As Integer, ByVal y As Integer, Optional ByVal intClicks As Integer = 1) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, intClicks, x, y, 0)
    End Function
End Class
