Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

' Each test runs Form1 as the program does: Show raises Load, and pumping messages lets Timer1 tick.
Public Class Form1Tests
    Private Const SystemRestoreKey As String = "Software\Microsoft\Windows NT\CurrentVersion\SystemRestore"
    Private Const Frequency As String = "SystemRestorePointCreationFrequency"
    ''' <summary>
    ''' Each test instance gets its own GUID-named temp folder, so tests do not share a record file.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "qrm3-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The first restore point creates this file; each point is one tab-separated line, timestamp
    ''' first.
    ''' </summary>
    Private ReadOnly points As String = Path.Combine(folder, "points.txt")

    ' Mono keeps HKEY_LOCAL_MACHINE in MONO_REGISTRY_PATH; with the key there no message box waits.
    Shared Sub New()
        ' A new GUID-named store for each run means the SystemRestore key starts empty and earlier
        ' runs leave no values behind.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), "qrm3-registry-" & Guid.NewGuid().ToString("N")))
        ' The key is only created here and closed at once, because the constructor opens it
        ' writable and would get Nothing if it were absent.
        Registry.LocalMachine.CreateSubKey(SystemRestoreKey).Close()
    End Sub

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' Form1 is built after this, so its restore point goes into this test's folder unless a
        ' test overrides the variable first.
        Environment.SetEnvironmentVariable("QRM3_RESTORE_POINTS", points)
        ' False suppresses the error for an absent value, so every test starts with no frequency
        ' value.
        Registry.LocalMachine.OpenSubKey(SystemRestoreKey, True).DeleteValue(Frequency, False)
    End Sub

    Private Shared Sub Raise(control As Control, method As String, e As EventArgs)
        ' Invoking the protected On method raises the event as real input would, so Handles-wired
        ' handlers run without window messages.
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {e})
    End Sub

    Private Shared Function Mouse(x As Integer, y As Integer) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
    End Function

    ' Pumps messages, so that timers tick and the window manager answers, until done or 10 s pass.
    Private Shared Sub PumpUntil(done As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(10)
        ' The deadline only stops a hang; callers assert afterwards, so a timeout surfaces as a
        ' failed assertion.
        Do Until done() OrElse Now > deadline
            ' Timer ticks arrive as window messages, so without DoEvents Timer1 would never fire
            ' on this thread.
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Shared Sub RunTick(form As Form1)
        ' Timer1 switching off is taken as the sign that the tick's work is over, whether the
        ' point succeeded or failed.
        PumpUntil(Function() Not form.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub StartLaysOutTheFormAndLiftsTheInterval()
        Using form As New Form1()
            form.Show()
            Assert.True(form.Visible)
            Assert.Equal(New Size(511, 225), form.Size)
            Assert.Equal(New Rectangle(3, 3, 505, 219), form.Panel1.Bounds)
            Assert.Equal(New Size(100, 100), form.PictureBox1.BackgroundImage.Size)
            Assert.Equal(New Size(35, 35), form.PictureBox2.BackgroundImage.Size)
            Assert.Equal(New Size(46, 32), form.PictureBox3.BackgroundImage.Size)
            Assert.Equal(New Size(16, 16), form.Icon.Size)
            Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey(SystemRestoreKey)
            ' While the point is pending the frequency is expected as DWord 0; the tick test
            ' expects it removed afterwards.
            Assert.Equal(0, key.GetValue(Frequency))
            Assert.Equal(RegistryValueKind.DWord, key.GetValueKind(Frequency))
            Assert.True(form.Timer1.Enabled)
            Assert.False(form.Label4.Enabled OrElse form.Label5.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DraggingPanel1OrLabel1MovesTheForm()
        Using form As New Form1()
            form.Show()
            For Each handle As Control In {form.Panel1, form.Label1}
                ' A press at (10,5) and a move to (15,8) drag by 5 right and 3 down, so the form
                ' must move by exactly that.
                Dim moved As Point = form.Location + New Size(5, 3)
                Raise(handle, "OnMouseDown", Mouse(10, 5))
                Raise(handle, "OnMouseMove", Mouse(15, 8))
                Assert.Equal(moved, form.Location)
                Raise(handle, "OnMouseUp", Mouse(15, 8))
                ' After the button is released, a further move must leave the form where it is.
                Raise(handle, "OnMouseMove", Mouse(40, 40))
                Assert.Equal(moved, form.Location)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub TheTickCreatesARestorePoint()
        Using form As New Form1()
            form.Show()
            RunTick(form)
            ' Skip(1) drops the timestamp, leaving description, restore point type 16 and event
            ' type 100.
            Assert.Equal({"Quick Restore Maker Generated", "16", "100"}, File.ReadAllLines(points).Single().Split(ControlChars.Tab).Skip(1))
            Assert.StartsWith("Restore Point Successfully Generated At ", form.Label2.Text)
            Assert.False(form.Progress.Visible)
            Assert.False(form.Timer1.Enabled)
            Assert.Null(Registry.LocalMachine.OpenSubKey(SystemRestoreKey).GetValue(Frequency))
            Assert.True(form.Label4.Enabled AndAlso form.Label5.Enabled)
        End Using
    End Sub

    ' The record being a folder makes the point fail with a non-zero code; the error box is modal.
    <Fact>
    Public Sub AFailedPointStopsTheTimerBeforeItsErrorBox()
        ' AppendAllText on a directory path throws, and CreateRestorePoint returns that
        ' exception's HResult.
        Directory.CreateDirectory(points)
        ' Left Nothing if no modal box is ever seen, which makes the final Assert.False fail.
        Dim timerOnWhileBoxShown As Boolean? = Nothing
        ' The error box's modal loop still dispatches messages, so this second timer keeps ticking
        ' and can close it.
        Using form As New Form1(), closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        ' ToList takes the matches first, because closing a box
                                        ' changes Application.OpenForms during enumeration.
                                        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                            timerOnWhileBoxShown = form.Timer1.Enabled
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            form.Show()
            RunTick(form)
            Assert.False(timerOnWhileBoxShown)
            Assert.True(form.Label4.Enabled AndAlso form.Label5.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MinimizeAndCloseWorkOnceEnabled()
        ' No Using, since the close click is expected to dispose the form itself.
        Dim form As New Form1()
        form.Show()
        RunTick(form)
        For Each button As Label In {form.Label5, form.Label4}
            Raise(button, "OnMouseEnter", EventArgs.Empty)
            Assert.Equal(Color.LightGray, button.BackColor)
            Raise(button, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal(Color.CornflowerBlue, button.BackColor)
        Next
        Raise(form.Label5, "OnClick", EventArgs.Empty)
        ' Minimizing goes through the window manager, so messages are pumped until the state
        ' changes.
        PumpUntil(Function() form.WindowState = FormWindowState.Minimized)
        Assert.Equal(FormWindowState.Minimized, form.WindowState)
        Raise(form.Label4, "OnClick", EventArgs.Empty)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub Form2TakesOverWhenSystemRestoreCannotBeReached()
        ' The missing folder is never created, so binding to System Restore throws.
        Environment.SetEnvironmentVariable("QRM3_RESTORE_POINTS", Path.Combine(folder, "missing", "points.txt"))
        Dim form As New Form1()
        form.Show()
        RunTick(form)
        ' Single fails unless exactly one Form2 is open.
        Dim form2 As Form2 = Application.OpenForms.OfType(Of Form2)().Single()
        Assert.True(form2.Visible)
        Assert.False(form.Visible OrElse form.Progress.Visible OrElse form.Timer1.Enabled)
        Raise(form2.Label4, "OnClick", EventArgs.Empty)
        ' Application.Exit from Form2 must also dispose the hidden Form1.
        Assert.True(form2.IsDisposed AndAlso form.IsDisposed)
    End Sub
End Class
