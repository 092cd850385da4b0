' Creates a Windows System Restore point as soon as the window loads, with no user action needed.
' On load the form fixes its layout, then restorecheck sets the registry value that limits how
' often restore points can be made to zero and starts Timer1. The tick asks WMI's SystemRestore
' class for one restore point, reports the result, and deletes that registry value again.
' MouseIsDown and MousePos are shared by the Panel1 and Label1 handlers, which drag the window.
' Label4 exits and Label5 minimizes, and both are disabled from restorecheck until the tick
' finishes normally.
Imports Microsoft.Win32

Public Class Form1
    ''' <summary>
    ''' True between a mouse-down and a mouse-up on Panel1 or Label1; MouseMove moves the form only
    ''' while it is set.
    ''' </summary>
    Dim MouseIsDown As Boolean
    ''' <summary>
    ''' Pointer position at mouse-down, in the pressed control's own coordinates; it marks the grab
    ''' point that drag moves keep under the pointer.
    ''' </summary>
    Dim MousePos As Point
    Private Const CS_DROPSHADOW As Integer = &H20000

    ''' <summary>
    ''' Returning False keeps child controls from being rescaled automatically, so the fixed pixel
    ''' sizes set in sizelocations are used as written.
    ''' </summary>
    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Adds the CS_DROPSHADOW class style to the window class, so Windows draws a drop shadow
    ''' around the form.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim p As CreateParams = MyBase.CreateParams
            p.ClassStyle = p.ClassStyle Or CS_DROPSHADOW
            Return p
        End Get
    End Property

    Private Sub Label4_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Label4.MouseEnter
        Label4.BackColor = Color.LightGray
    End Sub

    Private Sub Label4_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Label4.MouseLeave
        Label4.BackColor = Color.CornflowerBlue
    End Sub

    Private Sub Label5_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Label5.MouseEnter
        Label5.BackColor = Color.LightGray
    End Sub

    Private Sub Label5_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Label5.MouseLeave
        Label5.BackColor = Color.CornflowerBlue
    End Sub

    Private Sub Panel1_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown
        MouseIsDown = True
        MousePos = e.Location
    End Sub

    ''' <summary>
    ''' The control moves with the form, so e stays relative to the grab point. Grabbed at (10, 5),
    ''' a move to (14, 8) shifts the form 4 right and 3 down, which puts the pointer back over the
    ''' same spot.
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        If MouseIsDown Then
            Dim MovePos As Point = Location
            MovePos.X += e.X - MousePos.X
            MovePos.Y += e.Y - MousePos.Y
            Location = MovePos
        End If
    End Sub

    Private Sub Panel1_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseUp
        MouseIsDown = False
    End Sub

    Private Sub Label1_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown
        MouseIsDown = True
        MousePos = e.Location
    End Sub

    ''' <summary>
    ''' Same drag arithmetic as Panel1_MouseMove, using Label1's coordinates and the shared fields.
    ''' </summary>
    Private Sub Label1_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        If MouseIsDown Then
            Dim MovePos As Point = Location
            MovePos.X += e.X - MousePos.X
            MovePos.Y += e.Y - MousePos.Y
            Location = MovePos
        End If
    End Sub

    Private Sub Label1_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseUp
        MouseIsDown = False
    End Sub

    Private Sub Label4_Click(sender As System.Object, e As System.EventArgs) Handles Label4.Click
        Application.Exit()
    End Sub

    Private Sub Label5_Click(sender As System.Object, e As System.EventArgs) Handles Label5.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Panel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Load runs before the form is first shown. Show makes the window visible now, so it is on
        ' screen while the layout and the registry step run.
        Me.Show()
        sizelocations()
    End Sub

    ''' <summary>
    ''' Sets every size and position by hand. Panel1 sits at (3, 3) inside a form 6 pixels larger,
    ''' e.g. 505 + 6 = 511 wide, leaving a 3-pixel margin on each side. Label5 (452 to 477) and
    ''' Label4 (477 to 502) sit side by side at the panel's top right. Ends by starting the restore
    ''' step.
    ''' </summary>
    Sub sizelocations()

        Panel1.Width = 505
        Panel1.Height = 219
        Me.Height = Panel1.Height + 6
        Me.Width = Panel1.Width + 6
        Me.Font = New System.Drawing.Font("Segoe UI SemiLight", 10, FontStyle.Regular)
        Panel1.Top = 3
        Panel1.Left = 3

        Label1.Left = 8
        Label1.Top = 9
        Label1.Height = 224
        Label1.Width = 32
        Label1.Font = New System.Drawing.Font("Segoe UI Light", 18, FontStyle.Regular)

        Label2.Top = 81
        Label2.Left = 120
        Label2.Height = 21
        Label2.Width = 376
        Label2.Font = New System.Drawing.Font("Segoe UI SemiLight", 12, FontStyle.Regular)
        Label3.Top = 161
        Label3.Left = 240
        Label3.Height = 30
        Label3.Width = 178
        Label3.Font = New System.Drawing.Font("Segoe UI Light", 16, FontStyle.Regular)
        Label4.Top = 3
        Label4.Left = 477
        Label4.Height = 22
        Label4.Width = 25
        Label4.Font = New System.Drawing.Font("Segoe UI SemiBold", 12, FontStyle.Bold)
        Label5.Top = 3
        Label5.Left = 452
        Label5.Height = 22
        Label5.Width = 25
        Label5.Font = New System.Drawing.Font("Segoe UI SemiBold", 10, FontStyle.Bold)

        PictureBox1.Height = 100
        PictureBox1.Width = 100
        PictureBox1.Left = 14
        PictureBox1.Top = 53


        PictureBox2.Height = 35
        PictureBox2.Width = 35
        PictureBox2.Left = 204
        PictureBox2.Top = 158

        PictureBox3.Height = 32
        PictureBox3.Width = 46
        PictureBox3.Left = 14
        PictureBox3.Top = 178

        restorecheck()
    End Sub

    ''' <summary>
    ''' Sets SystemRestorePointCreationFrequency to zero so Windows does not refuse a new restore
    ''' point because one was made recently, then starts Timer1 to create it. Any failure, such as
    ''' the key being absent or not writable without admin rights, only shows a message; the timer
    ''' starts either way.
    ''' </summary>
    Sub restorecheck()
        Try
            Dim systemRestoreKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows NT\CurrentVersion\SystemRestore", True)
            Dim creationFrequencyValue As Object = systemRestoreKey.GetValue("SystemRestorePointCreationFrequency")
            systemRestoreKey.Close()
            ' The comparison is late bound: a DWord 0 equals "0" numerically, while Nothing
            ' compares as an empty string and falls to the later branches. Any value other than
            ' zero, or none at all, is overwritten with DWord 0.
            If creationFrequencyValue = "0" Then

            ElseIf creationFrequencyValue IsNot Nothing Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows NT\CurrentVersion\SystemRestore", "SystemRestorePointCreationFrequency", "0", Microsoft.Win32.RegistryValueKind.DWord)

            ElseIf creationFrequencyValue Is Nothing Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows NT\CurrentVersion\SystemRestore", "SystemRestorePointCreationFrequency", "0", Microsoft.Win32.RegistryValueKind.DWord)
            End If
        Catch ex As Exception
            MsgBox("Could not bypass Windows Automatic Interval Check.")
        End Try
        ' The window can't be closed or minimized through Label4 and Label5 until the tick enables
        ' them again.
        Timer1.Enabled = True
        Progress.Visible = True
        Progress.Value = 20
        Label4.Enabled = False
        Label5.Enabled = False
        Progress.Value = 35
    End Sub

    ''' <summary>
    ''' Runs the restore point creation. GetObject binds to the WMI SystemRestore class on the local
    ''' machine, and CreateRestorePoint is called late bound. A return of 0 counts as success; any
    ''' other value shows an error and resets the progress bar.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim objWMIService As Object = GetObject("winmgmts:\\.\root\default:Systemrestore")
            If Not objWMIService Is Nothing Then
                Progress.Value = 45
                Label2.Text = "Generating Restore Point, Please Wait."
            End If

            Progress.Value = 55

            Progress.Value = 65

            ' If objWMIService is Nothing, this late-bound call throws and control goes to the
            ' Catch below.
            If objWMIService.CreateRestorePoint("Quick Restore Maker Generated", 16, 100) = 0 Then
                Label2.Text = "Generating Restore Point, Please Wait."
                Progress.Value = 100
                Label2.Text = "Restore Point Successfully Generated At " & Now.ToShortTimeString
            Else
                Timer1.Enabled = False
                MsgBox("There was a problem creating a Restore Point. Check your settings and try again")
                Me.Cursor = Cursors.Default
                Progress.Value = 0
                Progress.Visible = False
            End If
        Catch ex As Exception
            ' Any exception, including a failed GetObject, hands over to Form2 and hides this
            ' form. This path returns before the registry value is deleted and before Label4 and
            ' Label5 are enabled again.
            Form2.Show()
            Me.Hide()
            ' The tick must run only once. The call above blocks the UI thread, so no second tick
            ' can start before the timer is disabled here, below or ahead of the error box above.
            Timer1.Enabled = False
            Me.Cursor = Cursors.Default
            Progress.Value = 0
            Progress.Visible = False
            Exit Sub
        End Try
        ' Reached after both the success path and the nonzero-result path.
        Timer1.Enabled = False
        Me.Cursor = Cursors.Default
        Progress.Value = 0
        Progress.Visible = False

        Try
            ' Removes the frequency value rather than writing back the value read in restorecheck,
            ' so afterwards it is absent whatever it held before. Errors here are ignored.
            With Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows NT\CurrentVersion\SystemRestore", True)
                .DeleteValue("SystemRestorePointCreationFrequency")
                .Close()
            End With
        Catch ex As Exception

        End Try
        Label4.Enabled = True
        Label5.Enabled = True
    End Sub

    Private Sub Label3_Click(sender As System.Object, e As System.EventArgs) Handles Label3.Click
        ' Opens the publisher's site through the shell, which hands the address to the default
        ' browser; PictureBox2 does the same.
        System.Diagnostics.Process.Start("http://www.samplepublisher.example/")
    End Sub

    Private Sub PictureBox2_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox2.Click
        System.Diagnostics.Process.Start("http://www.samplepublisher.example/")
    End Sub

    Private Sub PictureBox3_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox3.Click
        ' Opens a donation page in the default browser.
        System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donations@mail.example&item_name=Image//www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donations@mail.example&item_name=Quick Restore Maker v3 Donation page    Thank You for your Contribution&&no_shipping=0&no_note=0&currency_code=USD&lc=US&bn=PP%2dDonationsBF&charset=UTF%2d8")
    End Sub
End Class
