' Shows one picture from a source location and, while refresh is on, reloads it on every Timer1
' tick, advancing a progress bar and a tick count and opening a JPEG save prompt every 23420
' counted ticks. Window size, position, source, interval and pin state are kept under a subkey of
' HKCU\Software: Form1_Load creates it with defaults on first run and reads it, and FormClosing
' writes the current values back. Menu handlers toggle refresh, pin state and preset sizes. The
' source, frequency, save and reminder dialogs are shown with the pin dropped first and restored
' after, by calling the pin toggle twice. A second timer shows a reminder dialog on a fixed
' period.
Imports System.IO
Imports System.Drawing.Imaging

Public Class Form1
    ''' <summary>
    ''' Counts only the ticks on which the progress bar moved forward. It is never reset, and it
    ''' drives both the auto-capture and the status text.
    ''' </summary>
    Dim ticker As Integer = 0

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'reload the image; a source that cannot be read now keeps the last picture until a later tick
        Try
            ' Load with no argument re-reads ImageLocation synchronously, so a slow source holds
            ' up the window for that tick.
            PictureBox1.Load()
        Catch
        End Try

        'refresh the progress bar
        If ProgressBar1.Value = ProgressBar1.Maximum Then
            ' Wrapping back to zero takes a tick of its own, which is not counted. So one tick in
            ' every Maximum plus one only resets the bar.
            ProgressBar1.Value = 0
        Else
            ProgressBar1.Value = ProgressBar1.Value + 1

            ticker = ticker + 1

            'auto-capture image
            If ticker Mod 23420 = 0 Then
                ' At the default 250 ms interval, 23420 counted ticks take at least 5855 seconds,
                ' about 98 minutes. It is longer in practice because reset ticks are not counted
                ' and the timer is stopped while the save dialog is open.
                CapturePhotoToolStripMenuItem_Click(sender, New EventArgs())
            End If

            'update tick counter
            ToolStripTextBox1.Text = ticker.ToString & " ticks"
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        SplashScreen1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Flips the menu check and TopMost together so they stay in step. Other handlers call it in
    ''' pairs to unpin around a dialog and then restore the earlier state.
    ''' </summary>
    Private Sub AlwaysOnTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlwaysOnTopToolStripMenuItem.Click
        If AlwaysOnTopToolStripMenuItem.Checked Then
            AlwaysOnTopToolStripMenuItem.Checked = False
            TopMost = False
        Else
            AlwaysOnTopToolStripMenuItem.Checked = True
            TopMost = True
        End If
    End Sub

    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        ' A Nothing location also equals an empty string in VB. So with no source set, the timer
        ' is never started; the source manager opens instead.
        If PictureBox1.ImageLocation = "" Then
            'open source manager if there is no image source
            SourceToolStripMenuItem_Click(sender, New EventArgs())
        Else
            'refresh image
            If RefreshToolStripMenuItem.Checked Then
                ' The check mark, a running Timer1 and a visible bar always change together, so
                ' the check can be read as the refresh state.
                RefreshToolStripMenuItem.Checked = False
                Timer1.Stop()
                ProgressBar1.Visible = False
            Else
                RefreshToolStripMenuItem.Checked = True
                Timer1.Start()
                ProgressBar1.Visible = True
            End If
        End If
    End Sub

    Private Sub SourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SourceToolStripMenuItem.Click
        'display the current source
        sourceman.TextBox1.Text = PictureBox1.ImageLocation

        'show sources
        If AlwaysOnTopToolStripMenuItem.Checked Then
            ' The first call unpins the form and the second re-pins it, so the main form is not
            ' held above other windows while the modal dialog is open.
            AlwaysOnTopToolStripMenuItem_Click(sender, New EventArgs())
            sourceman.ShowDialog()
            AlwaysOnTopToolStripMenuItem_Click(sender, New EventArgs())
        Else
            sourceman.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Runs once at startup. Every later step reads the subkey, so it must exist first, and it is
    ''' created here if missing.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '' Create dialogue-sandbox in registry
        If My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats") Is Nothing Then
            'subkey does not exist
            My.Computer.Registry.CurrentUser.OpenSubKey("Software", True).CreateSubKey("Watch my cats")
            ' Defaults written on first run only: 640 by 480, position 0,0, empty source, 250 ms
            ' interval, unpinned. The writable flag is needed on each open because the default
            ' OpenSubKey is read-only.
            My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("Width", 640)
            My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("Height", 480)
            My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("Source", "")
            My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("Xpos", 0)
            My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("Ypos", 0)
            My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("RefreshRate", 250)
            My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("OnTop", False)
        End If

        'open the dialogue on the position it was last time it was closed
        SetDesktopLocation(My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).GetValue("Xpos"), My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).GetValue("Ypos"))

        'refresh pinned-state
        If My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).GetValue("OnTop") Then
            ' This relies on the item starting unchecked, so the toggle turns pinning on. The next
            ' line sets the same check again.
            AlwaysOnTopToolStripMenuItem_Click(sender, New EventArgs())
            AlwaysOnTopToolStripMenuItem.Checked = True
        End If

        'load last-used image
        PictureBox1.ImageLocation = My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats").GetValue("Source")

        'refresh timer frequency from registry
        Timer1.Interval = My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats").GetValue("RefreshRate")

        'refresh progress bar speed
        ProgressBar1.MarqueeAnimationSpeed = Timer1.Interval / 10

        'refresh timer source donations
        Timer2.Start()

        ' Timer1 is not started here, so refresh stays off at startup, even with a stored source,
        ' until the Refresh item is clicked.
        ProgressBar1.Visible = False

        'refresh image dimensions based on stored in registry
        Dim storedWidth As Integer
        Dim storedHeight As Integer
        storedWidth = My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats").GetValue("Width")
        storedHeight = My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats").GetValue("Height")
        ' These set the outer window size, borders included. A stored 640 by 480 therefore gives
        ' the picture less than that.
        Me.Width = storedWidth
        Me.Height = storedHeight

        'compare image dimensions, to check for live resolution
        Select Case storedWidth
            ' Only the width picks the menu entry, so a stored 640 by 300 still marks the 640 by
            ' 480 item. Any width not listed marks Custom.
            Case 320
                X240PxToolStripMenuItem.Checked = True
            Case 640
                X480PxToolStripMenuItem.Checked = True
            Case 1024
                X768pxToolStripMenuItem.Checked = True
            Case 1280
                X800pxToolStripMenuItem.Checked = True
            Case 1680
                X1050PxToolStripMenuItem.Checked = True
            Case 1920
                X1080PxToolStripMenuItem.Checked = True
            Case Else
                CustomToolStripMenuItem.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Writes back every value Form1_Load reads, so the next start reopens with the same size,
    ''' place, source, interval and pin state.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'store the last-used image to registry
        TopMost = False
        ' Unpinning and returning to a normal sizable window comes first, so the Width, Height and
        ' Location saved below are those of a normal window rather than a maximized one.
        FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        WindowState = Windows.Forms.FormWindowState.Normal
        My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("Source", PictureBox1.ImageLocation)
        'store image width to registry
        My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("Width", Me.Width)
        'store image height to registry
        My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("Height", Me.Height)
        'store location of dialogue to registry
        My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("Xpos", Me.Location.X)
        My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("Ypos", Me.Location.Y)
        'store image refresh rate to registry
        My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("RefreshRate", Timer1.Interval)
        'store pinned settings to registry
        If AlwaysOnTopToolStripMenuItem.Checked Then
            ' The pin state is taken from the menu check, which the TopMost reset above leaves
            ' alone, so a pinned window reopens pinned.
            My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("OnTop", True)
        Else
            My.Computer.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Watch my cats", True).SetValue("OnTop", False)
        End If
    End Sub

    ''' <summary>
    ''' ResizeEnd also fires when the user only moves the form, so a drag switches the mark to
    ''' Custom too.
    ''' </summary>
    Private Sub Form1_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        'deselect resolutions when size is changed
        CustomToolStripMenuItem.Checked = True
        X240PxToolStripMenuItem.Checked = False
        X480PxToolStripMenuItem.Checked = False
        X768pxToolStripMenuItem.Checked = False
        X800pxToolStripMenuItem.Checked = False
        X1050PxToolStripMenuItem.Checked = False
        X1080PxToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Each preset handler clears every other mark, sets its own, and then sizes the window. Sizing
    ''' from code does not raise ResizeEnd, so the preset mark stays.
    ''' </summary>
    Private Sub X240PxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X240PxToolStripMenuItem.Click
        'check selected resolution
        CustomToolStripMenuItem.Checked = False
        X240PxToolStripMenuItem.Checked = True
        X480PxToolStripMenuItem.Checked = False
        X768pxToolStripMenuItem.Checked = False
        X800pxToolStripMenuItem.Checked = False
        X1050PxToolStripMenuItem.Checked = False
        X1080PxToolStripMenuItem.Checked = False
        Me.Width = 320
        Me.Height = 240
    End Sub

    Private Sub X480PxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X480PxToolStripMenuItem.Click
        'check selected resolution
        CustomToolStripMenuItem.Checked = False
        X240PxToolStripMenuItem.Checked = False
        X480PxToolStripMenuItem.Checked = True
        X768pxToolStripMenuItem.Checked = False
        X800pxToolStripMenuItem.Checked = False
        X1050PxToolStripMenuItem.Checked = False
        X1080PxToolStripMenuItem.Checked = False
        Me.Width = 640
        Me.Height = 480
    End Sub

    Private Sub X768pxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X768pxToolStripMenuItem.Click
        'check selected resolution
        CustomToolStripMenuItem.Checked = False
        X240PxToolStripMenuItem.Checked = False
        X480PxToolStripMenuItem.Checked = False
        X768pxToolStripMenuItem.Checked = True
        X800pxToolStripMenuItem.Checked = False
        X1050PxToolStripMenuItem.Checked = False
        X1080PxToolStripMenuItem.Checked = False
        Me.Width = 1024
        Me.Height = 768
    End Sub

    Private Sub X800pxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X800pxToolStripMenuItem.Click
        'check selected resolution
        CustomToolStripMenuItem.Checked = False
        X240PxToolStripMenuItem.Checked = False
        X480PxToolStripMenuItem.Checked = False
        X768pxToolStripMenuItem.Checked = False
        X800pxToolStripMenuItem.Checked = True
        X1050PxToolStripMenuItem.Checked = False
        X1080PxToolStripMenuItem.Checked = False
        Me.Width = 1280
        Me.Height = 800
    End Sub

    Private Sub X1050PxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X1050PxToolStripMenuItem.Click
        'check selected resolution
        CustomToolStripMenuItem.Checked = False
        X240PxToolStripMenuItem.Checked = False
        X480PxToolStripMenuItem.Checked = False
        X768pxToolStripMenuItem.Checked = False
        X800pxToolStripMenuItem.Checked = False
        X1050PxToolStripMenuItem.Checked = True
        X1080PxToolStripMenuItem.Checked = False
        Me.Width = 1680
        Me.Height = 1050
    End Sub

    Private Sub X1080PxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X1080PxToolStripMenuItem.Click
        'check selected resolution
        CustomToolStripMenuItem.Checked = False
        X240PxToolStripMenuItem.Checked = False
        X480PxToolStripMenuItem.Checked = False
        X768pxToolStripMenuItem.Checked = False
        X800pxToolStripMenuItem.Checked = False
        X1050PxToolStripMenuItem.Checked = False
        X1080PxToolStripMenuItem.Checked = True
        Me.Width = 1920
        Me.Height = 1080
    End Sub

    ''' <summary>
    ''' Closing goes through FormClosing, so the settings are saved on this path too.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Timer2 runs every 1800000 ms (30 minutes) from load onward, whether or not refresh is on. It
    ''' pauses while the reminder is open, so the next one comes 30 minutes after it is closed.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Stop()
        ' Same unpin and re-pin pair as the other dialogs. The timer is already stopped, so a
        ' second reminder cannot stack while this one is open.
        If AlwaysOnTopToolStripMenuItem.Checked Then
            AlwaysOnTopToolStripMenuItem_Click(sender, New EventArgs())
            donate.ShowDialog()
            AlwaysOnTopToolStripMenuItem_Click(sender, New EventArgs())
        Else
            donate.ShowDialog()
        End If
        Timer2.Start()
    End Sub

    ''' <summary>
    ''' Each refresh toggle call flips the state, so the pair restores it. If refresh was on, the
    ''' first call stops Timer1 and hides the bar, so there are no reloads or auto-captures while
    ''' saving, and the second call restarts them. If refresh was off, the timer runs during the
    ''' dialog and stops after. With no source, each call opens the source manager instead.
    ''' </summary>
    Private Sub CapturePhotoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CapturePhotoToolStripMenuItem.Click
        If AlwaysOnTopToolStripMenuItem.Checked Then
            AlwaysOnTopToolStripMenuItem_Click(sender, New EventArgs())
            RefreshToolStripMenuItem_Click(sender, New EventArgs())
            SaveFileDialog1.ShowDialog()
            AlwaysOnTopToolStripMenuItem_Click(sender, New EventArgs())
            RefreshToolStripMenuItem_Click(sender, New EventArgs())
        Else
            RefreshToolStripMenuItem_Click(sender, New EventArgs())
            SaveFileDialog1.ShowDialog()
            RefreshToolStripMenuItem_Click(sender, New EventArgs())

        End If
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        ' combine the temp directory with the chosen file name
        Dim capturePath As String = System.IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, SaveFileDialog1.FileName)
        ' FileName from the dialog is an absolute path, so Path.Combine returns it unchanged and
        ' the file lands where the user chose, not in the temp folder. The data is always JPEG,
        ' whatever extension was typed. With no picture shown there is nothing to write.
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image.Save(capturePath, System.Drawing.Imaging.ImageFormat.Jpeg)
        End If
    End Sub

    ''' <summary>
    ''' Pre-fills the dialog with the current interval in milliseconds. FormClosing stores whatever
    ''' Timer1.Interval holds at exit, so any change made here persists.
    ''' </summary>
    Private Sub FrequencyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrequencyToolStripMenuItem.Click
        'open the frequency dialog
        Dialog1.NumericUpDown1.Value = Timer1.Interval

        If AlwaysOnTopToolStripMenuItem.Checked Then
            AlwaysOnTopToolStripMenuItem_Click(sender, New EventArgs()) 'undo always on top
            Dialog1.ShowDialog()
            AlwaysOnTopToolStripMenuItem_Click(sender, New EventArgs()) 'reactivate always on top
        Else
            Dialog1.ShowDialog()
        End If
    End Sub

End Class
