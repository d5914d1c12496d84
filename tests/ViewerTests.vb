''' <summary>
''' One test for each thing the viewer does, run through the program's own start (My.Application
''' and its main form). Each test sets the registry key it starts from, and answers each modal
''' dialog itself.
''' </summary>
Public Class ViewerTests
    ''' <summary>
    ''' Gives the tests the project's default form instances, which are the same objects the
    ''' program's code reaches through names such as Form1 and sourceman.
    ''' </summary>
    Private Shared ReadOnly Property Forms() As Global.WindowsApplication1.My.MyProject.MyForms
        Get
            Return Global.WindowsApplication1.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' A picture file in the temp folder that every test can load as the source.
    ''' </summary>
    Private Shared ReadOnly Cat As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "cat-64x48.png")

    ''' <summary>
    ''' Runs once before the first test and writes a blank 64x48 PNG, so a loaded picture can be
    ''' recognised by its 64-pixel width.
    ''' </summary>
    Shared Sub New()
        Using picture As New System.Drawing.Bitmap(64, 48)
            picture.Save(Cat, System.Drawing.Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>
    ''' Passing False lets the delete succeed when the key is already absent, which gives the
    ''' program a first-start registry.
    ''' </summary>
    Private Shared Sub DeleteKey()
        Registry.CurrentUser.OpenSubKey("Software", True).DeleteSubKeyTree("Watch my cats", False)
    End Sub

    ''' <summary>
    ''' Deletes first so that no value from an earlier test survives, then writes all seven
    ''' settings; SetValue stores the integers as numbers and the Boolean as its text, "True" or
    ''' "False".
    ''' </summary>
    Private Shared Sub StoreKey(ByVal width As Integer, ByVal height As Integer, ByVal source As String, ByVal x As Integer, ByVal y As Integer, ByVal rate As Integer, ByVal onTop As Boolean)
        DeleteKey()
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software", True).CreateSubKey("Watch my cats")
        key.SetValue("Width", width)
        key.SetValue("Height", height)
        key.SetValue("Source", source)
        key.SetValue("Xpos", x)
        key.SetValue("Ypos", y)
        key.SetValue("RefreshRate", rate)
        key.SetValue("OnTop", onTop)
    End Sub

    ''' <summary>
    ''' Opens the key read-only; if the key is absent, OpenSubKey returns Nothing and the GetValue
    ''' call throws.
    ''' </summary>
    Private Shared Function Stored(ByVal name As String) As Object
        Return Registry.CurrentUser.OpenSubKey("Software\Watch my cats").GetValue(name)
    End Function

    ''' <summary>Starts the program as its Sub Main does, runs the user's steps on the main window, then closes it.</summary>
    Private Shared Sub RunProgram(ByVal steps As Action(Of Global.WindowsApplication1.Form1))
        ' An exception thrown inside the Tick handler would surface in the message loop rather
        ' than in the test, so it is kept here and rethrown once Run returns.
        Dim failure As Exception = Nothing
        ' Run blocks until the main form closes, so the steps are scheduled on a Windows Forms
        ' timer, which ticks on the UI thread once the loop is running.
        Dim start As New Timer With {.Interval = 50}
        AddHandler start.Tick, Sub()
                                   ' Disposing at once makes the handler run only once, because
                                   ' the steps pump messages while dialogs are open and a second
                                   ' tick would start them again.
                                   start.Dispose()
                                   Dim main As Global.WindowsApplication1.Form1 = Forms.Form1
                                   Try
                                       steps(main)
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   ' Closing the main form ends Run; the check skips forms the
                                   ' steps already disposed, as the Exit test does.
                                   If Not main.IsDisposed Then main.Close()
                               End Sub
        start.Start()
        ' Starts the application framework with no arguments, so the main form is created and
        ' shown and the loop runs as in a normal launch.
        Global.WindowsApplication1.My.MyProject.Application.Run(New String() {})
        ' The original exception becomes the inner exception, so the test reports which assertion
        ' failed.
        If failure IsNot Nothing Then Throw New Exception("A step failed", failure)
    End Sub

    ''' <summary>Answers the next modal dialog once it shows, as the user would.</summary>
    Private Shared Sub Answer(ByVal reply As Action(Of Form))
        ' Must be called before the click that opens the dialog, since ShowDialog blocks that
        ' click; this timer keeps ticking inside the dialog's modal loop.
        Dim watch As New Timer With {.Interval = 50}
        AddHandler watch.Tick, Sub()
                                   ' Iterates over a copy because the reply can close forms, which
                                   ' would change OpenForms during the loop.
                                   For Each open As Form In New ArrayList(Application.OpenForms)
                                       ' Modal and Visible single out a form shown by ShowDialog,
                                       ' so the main form is passed over.
                                       If open.Modal AndAlso open.Visible Then
                                           ' Disposed before replying so each call answers exactly
                                           ' one dialog.
                                           watch.Dispose()
                                           ' a user takes a moment too: Mono's file dialog hangs when confirmed while it still lists its folder
                                           Dim settled As Date = Date.Now.AddMilliseconds(300)
                                           ' The condition turns true after 300 ms, so this pumps
                                           ' messages for that long and its assertion always
                                           ' passes.
                                           WaitFor(Function() Date.Now >= settled)
                                           reply(open)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        watch.Start()
    End Sub

    ''' <summary>
    ''' Polls for up to 10 seconds. DoEvents lets timers, dialogs and picture loads progress on the
    ''' UI thread, and the 10 ms sleep avoids a busy spin.
    ''' </summary>
    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(10)
        While Not condition() AndAlso Date.Now < deadline
            Application.DoEvents()
            System.Threading.Thread.Sleep(10)
        End While
        ' Evaluates the condition once more, so a condition still false at the deadline fails the
        ' test.
        Assert.True(condition())
    End Sub

    <Fact()> _
    Public Sub FirstStartWritesTheDefaultsAndChecks640x480()
        ' With no key present, the program starts from its defaults.
        DeleteKey()
        RunProgram(Sub(main)
                       Assert.True(main.X480PxToolStripMenuItem.Checked)
                       Assert.False(main.CustomToolStripMenuItem.Checked)
                       Assert.Equal(640, main.Width)
                   End Sub)
        ' Once the run has ended, the key holds the default rate and an empty source.
        Assert.Equal(250, Stored("RefreshRate"))
        Assert.Equal("", Stored("Source"))
    End Sub

    <Fact()> _
    Public Sub StartRestoresTheStoredSettings()
        ' Arguments are width, height, source, x, y, rate and on-top, in that order.
        StoreKey(1024, 700, Cat, 30, 40, 500, True)
        RunProgram(Sub(main)
                       Assert.Equal(New System.Drawing.Size(1024, 700), main.Size)
                       Assert.Equal(New System.Drawing.Point(30, 40), main.Location)
                       Assert.Equal(Cat, main.PictureBox1.ImageLocation)
                       Assert.Equal(500, main.Timer1.Interval)
                       Assert.True(main.TopMost AndAlso main.AlwaysOnTopToolStripMenuItem.Checked)
                       ' only the width picks the preset
                       Assert.True(main.X768pxToolStripMenuItem.Checked)
                   End Sub)
    End Sub

    <Fact()> _
    Public Sub SourceManagerOkLoadsThePictureAndCancelKeepsTheSource()
        DeleteKey()
        RunProgram(Sub(main)
                       Answer(Sub(dialog)
                                  Forms.sourceman.TextBox1.Text = Cat
                                  Forms.sourceman.OK_Button.PerformClick()
                              End Sub)
                       ' PerformClick returns only after the modal dialog closes, so the
                       ' assertions below see the result of the answer.
                       main.SourceToolStripMenuItem.PerformClick()
                       Assert.Equal(Cat, main.PictureBox1.ImageLocation)
                       ' Waits for the image itself rather than assuming when the load from
                       ' ImageLocation completes.
                       WaitFor(Function() main.PictureBox1.Image.Width = 64)

                       Dim shown As String = Nothing
                       Answer(Sub(dialog)
                                  ' Captured on reopening, this shows that the dialog still offers
                                  ' the current source.
                                  shown = Forms.sourceman.TextBox1.Text
                                  Forms.sourceman.TextBox1.Text = "elsewhere.png"
                                  Forms.sourceman.Cancel_Button.PerformClick()
                              End Sub)
                       main.SourceToolStripMenuItem.PerformClick()
                       Assert.Equal(Cat, shown)
                       ' Cancel leaves the picture's location unchanged even though the text was
                       ' edited.
                       Assert.Equal(Cat, main.PictureBox1.ImageLocation)
                   End Sub)
    End Sub

    <Fact()> _
    Public Sub RefreshOpensTheSourceManagerWithoutASourceAndTicksWithOne()
        DeleteKey()
        RunProgram(Sub(main)
                       Dim opened As Form = Nothing
                       Answer(Sub(dialog)
                                  opened = dialog
                                  Forms.sourceman.TextBox1.Text = Cat
                                  Forms.sourceman.OK_Button.PerformClick()
                              End Sub)
                       ' With no source set, the first click opens sourceman instead of starting
                       ' refresh, and the timer stays off.
                       main.RefreshToolStripMenuItem.PerformClick()
                       Assert.Same(Forms.sourceman, opened)
                       Assert.False(main.Timer1.Enabled)

                       ' Now that a source exists, the click starts the timer, checks the item and
                       ' shows the progress bar.
                       main.RefreshToolStripMenuItem.PerformClick()
                       Assert.True(main.Timer1.Enabled AndAlso main.RefreshToolStripMenuItem.Checked AndAlso main.ProgressBar1.Visible)
                       ' The text box counts ticks as "N ticks"; at the default 250 ms the first
                       ' tick comes quickly.
                       WaitFor(Function() main.ToolStripTextBox1.Text = "1 ticks")
                       ' a source that cannot be read keeps refresh going
                       main.PictureBox1.ImageLocation = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "no-cat-here.png")
                       ' Reaching 3 means at least one tick ran after the source became
                       ' unreadable.
                       WaitFor(Function() main.ToolStripTextBox1.Text = "3 ticks")

                       ' A third click turns refresh off and hides the progress bar.
                       main.RefreshToolStripMenuItem.PerformClick()
                       Assert.False(main.Timer1.Enabled OrElse main.ProgressBar1.Visible)
                   End Sub)
    End Sub

    <Fact()> _
    Public Sub FrequencyOkSetsTheInterval()
        DeleteKey()
        RunProgram(Sub(main)
                       Dim shown As Decimal
                       Answer(Sub(dialog)
                                  ' Captured before editing, this is the default rate of 250 that
                                  ' the dialog offers.
                                  shown = Forms.Dialog1.NumericUpDown1.Value
                                  Forms.Dialog1.NumericUpDown1.Value = 1000
                                  Forms.Dialog1.OK_Button.PerformClick()
                              End Sub)
                       main.FrequencyToolStripMenuItem.PerformClick()
                       Assert.Equal(250D, shown)
                       Assert.Equal(1000, main.Timer1.Interval)
                   End Sub)
        ' The registry holds the new rate once the run has ended.
        Assert.Equal(1000, Stored("RefreshRate"))
    End Sub

    <Fact()> _
    Public Sub ResolutionPresetSizesTheWindowAndIsTheOnlyCheck()
        DeleteKey()
        RunProgram(Sub(main)
                       main.X768pxToolStripMenuItem.PerformClick()
                       Assert.Equal(New System.Drawing.Size(1024, 768), main.Size)
                       Dim checkedItems As New List(Of String)
                       ' The TypeOf check skips entries such as separators that have no Checked
                       ' state.
                       For Each item As ToolStripItem In main.ResolutionToolStripMenuItem.DropDownItems
                           If TypeOf item Is ToolStripMenuItem AndAlso CType(item, ToolStripMenuItem).Checked Then checkedItems.Add(item.Name)
                       Next
                       ' Exactly one name is expected, so the default 640x480 item must have been
                       ' unchecked.
                       Assert.Equal(New String() {"X768pxToolStripMenuItem"}, checkedItems.ToArray())
                   End Sub)
    End Sub

    <Fact()> _
    Public Sub AlwaysOnTopTogglesAndModalDialogsLowerItForTheirTime()
        DeleteKey()
        RunProgram(Sub(main)
                       main.AlwaysOnTopToolStripMenuItem.PerformClick()
                       Assert.True(main.TopMost AndAlso main.AlwaysOnTopToolStripMenuItem.Checked)
                       Dim onTopMeanwhile As Boolean = True
                       Answer(Sub(dialog)
                                  ' Records TopMost while the dialog is open; the test expects it
                                  ' to be off then and back on after the dialog closes.
                                  onTopMeanwhile = main.TopMost
                                  Forms.sourceman.Cancel_Button.PerformClick()
                              End Sub)
                       main.SourceToolStripMenuItem.PerformClick()
                       Assert.False(onTopMeanwhile)
                       Assert.True(main.TopMost AndAlso main.AlwaysOnTopToolStripMenuItem.Checked)
                       ' A second click turns always-on-top off again.
                       main.AlwaysOnTopToolStripMenuItem.PerformClick()
                       Assert.False(main.TopMost OrElse main.AlwaysOnTopToolStripMenuItem.Checked)
                   End Sub)
    End Sub

    <Fact()> _
    Public Sub CapturePhotoWritesAJpegWhereConfirmedAndNothingOnCancel()
        ' A fresh GUID-named folder keeps runs apart; it is deleted at the end.
        Dim folder As String = System.IO.Directory.CreateDirectory(System.IO.Path.Combine(System.IO.Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Dim saved As String = System.IO.Path.Combine(folder, "saved.jpg")
        Dim cancelled As String = System.IO.Path.Combine(folder, "cancelled.jpg")
        ' Storing Cat as the source makes the picture load at start, so there is something to
        ' capture.
        StoreKey(640, 480, Cat, 0, 0, 250, False)
        RunProgram(Sub(main)
                       WaitFor(Function() main.PictureBox1.Image.Width = 64)
                       ' The file name is set beforehand, so the dialog opens on it and the answer
                       ' only confirms or cancels.
                       main.SaveFileDialog1.FileName = saved
                       Answer(Sub(dialog) dialog.AcceptButton.PerformClick())
                       main.CapturePhotoToolStripMenuItem.PerformClick()
                       ' Capturing leaves refresh off.
                       Assert.False(main.Timer1.Enabled)

                       main.SaveFileDialog1.FileName = cancelled
                       Answer(Sub(dialog) dialog.CancelButton.PerformClick())
                       main.CapturePhotoToolStripMenuItem.PerformClick()
                   End Sub)
        Dim data As Byte() = System.IO.File.ReadAllBytes(saved)
        ' Checks that the file begins with the JPEG start-of-image marker.
        Assert.Equal(New Byte() {&HFF, &HD8}, New Byte() {data(0), data(1)})
        ' Cancelling the dialog writes no file.
        Assert.False(System.IO.File.Exists(cancelled))
        System.IO.Directory.Delete(folder, True)
    End Sub

    <Fact()> _
    Public Sub AboutShowsTitleAndVersionAndCloses()
        DeleteKey()
        RunProgram(Sub(main)
                       Dim title As String = Nothing, version As String = Nothing
                       Answer(Sub(dialog)
                                  ' Read while the form is shown modally, after its Load handler
                                  ' has filled in both labels.
                                  title = Forms.SplashScreen1.ApplicationTitle.Text
                                  version = Forms.SplashScreen1.Version.Text
                                  Forms.SplashScreen1.OK_Button.PerformClick()
                              End Sub)
                       main.AboutToolStripMenuItem.PerformClick()
                       Assert.Equal("Watch my cats", title)
                       Assert.Equal("Version 1.9.2", version)
                       Assert.False(Forms.SplashScreen1.Visible)
                   End Sub)
    End Sub

    <Fact()> _
    Public Sub DonationReminderOpensOnTimer2AndCloses()
        DeleteKey()
        RunProgram(Sub(main)
                       ' At start the reminder timer is already on, at 1,800,000 ms.
                       Assert.True(main.Timer2.Enabled)
                       Assert.Equal(1800000, main.Timer2.Interval)
                       Dim opened As Form = Nothing
                       Answer(Sub(dialog)
                                  opened = dialog
                                  ' Restoring the long interval before closing stops the reminder
                                  ' from reopening at once.
                                  main.Timer2.Interval = 1800000
                                  Forms.donate.Close_Button.PerformClick()
                              End Sub)
                       ' An interval of 1 makes the reminder fire almost immediately.
                       main.Timer2.Interval = 1
                       WaitFor(Function() opened IsNot Nothing)
                       Assert.Same(Forms.donate, opened)
                       WaitFor(Function() Not opened.Visible)
                       ' Closing the reminder leaves its timer running.
                       Assert.True(main.Timer2.Enabled)
                   End Sub)
    End Sub

    <Fact()> _
    Public Sub ExitStoresTheSettings()
        DeleteKey()
        RunProgram(Sub(main)
                       ' The 240 preset sizes the window to 320x240, which is what gets stored.
                       main.X240PxToolStripMenuItem.PerformClick()
                       main.SetDesktopLocation(50, 60)
                       main.PictureBox1.ImageLocation = Cat
                       main.Timer1.Interval = 750
                       main.AlwaysOnTopToolStripMenuItem.PerformClick()
                       ' Exit disposes the main form, so RunProgram skips its own Close.
                       main.ExitToolStripMenuItem.PerformClick()
                       Assert.True(main.IsDisposed)
                   End Sub)
        ' OnTop comes back as the string "True", while the numbers come back as integers.
        Assert.Equal(New Object() {Cat, 320, 240, 50, 60, 750, "True"}, New Object() {Stored("Source"), Stored("Width"), Stored("Height"), Stored("Xpos"), Stored("Ypos"), Stored("RefreshRate"), Stored("OnTop")})
    End Sub

End Class
