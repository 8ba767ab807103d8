Imports System.Drawing.Imaging
Imports System.IO

' Windows Forms wants one thread: every test runs on the same one, one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True, MaxParallelThreads:=1)>

''' <summary>
''' Each test drives the real default form instances and pumps window messages so timers and dialogs
''' get handled; Dispose clears those instances so the next test starts from new forms.
''' </summary>
Public Class JobTests
    Implements IDisposable

    ' The program's default instances, as Form6.Show() and Screenshot.Show() reach them.
    Private ReadOnly Forms As My.MyProject.MyForms = My.MyProject.Forms

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Assigning Nothing drops the default instance, so the next access through Forms creates a
        ' new form.
        Forms.Screenshot = Nothing
        Forms.Form6 = Nothing
    End Sub

    ''' <summary>
    ''' Polls done while handling queued window messages, so timer ticks and shown windows are
    ''' processed on this thread. It stops when done is true or the time is up, without failing, and
    ''' leaves the asserts that follow to report a timeout.
    ''' </summary>
    Private Shared Sub Pump(done As Func(Of Boolean), seconds As Double)
        Dim until = Date.Now.AddSeconds(seconds)
        While Not done() AndAlso Date.Now < until
            Application.DoEvents()
            ' The short sleep keeps the loop from spinning; five seconds allows about 250 passes.
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub Form6ButtonHidesItAndShowsScreenshot()
        Forms.Form6.Show()
        Forms.Form6.Button1.PerformClick()
        Pump(Function() Forms.Screenshot.Visible, 5)
        Assert.False(Forms.Form6.Visible)
        Assert.True(Forms.Screenshot.Visible)
    End Sub

    <Fact>
    Public Sub CaptureCountsDownThenTakesThePrimaryScreen()
        Dim shot = Forms.Screenshot
        shot.Show()
        shot.Button1.PerformClick()
        ' Before any message is pumped, the click has already made the form fully transparent.
        Assert.Equal(0.0, shot.Opacity)
        ' Label1 starts at "9", so any other text shows the countdown has ticked.
        Pump(Function() shot.Label1.Text <> "9", 3)
        Assert.InRange(CInt(shot.Label1.Text), 0, 8)
        Pump(Function() shot.PictureBox1.Image IsNot Nothing, 15)
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, shot.PictureBox1.Image.Size)
        ' After the capture, both timers are stopped and the label and opacity are back where they
        ' started, so another capture can begin the same way.
        Assert.False(shot.Timer1.Enabled)
        Assert.False(shot.Timer2.Enabled)
        Assert.Equal("9", shot.Label1.Text)
        Assert.Equal(1.0, shot.Opacity)
    End Sub

    ' Types the path into the file dialog that SAVE opens and clicks its Save button.
    ' Returns whether a message with an OK button came up after that; it is closed with OK.
    Private Shared Function SaveAs(shot As Screenshot, path As String) As Boolean
        Dim answered = False, warned = False
        ' This timer ticks through the message loop of the dialog that Button2 opens, so it can
        ' fill in that dialog and answer what follows.
        Dim answer As New Timer With {.Interval = 200, .Enabled = True}
        AddHandler answer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    If TypeOf dialog Is Screenshot Then Continue For
                    Dim controls = Flatten(dialog)
                    ' Once the path has been submitted, any further window with an OK button is
                    ' taken as the warning and dismissed.
                    If answered Then
                        Dim ok = controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "OK")
                        If ok Is Nothing Then Continue For
                        warned = True
                        ok.PerformClick()
                        Return
                    End If
                    Dim name = controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.Text = "Save as...")
                    ' The & is stripped because button text may carry a mnemonic marker, as in
                    ' "&Save".
                    Dim save = controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
                    If name Is Nothing OrElse save Is Nothing Then Continue For
                    answered = True
                    name.Text = path
                    save.PerformClick()
                    Return
                Next
            End Sub
        shot.Button2.PerformClick()
        answer.Dispose()
        Return warned
    End Function

    Private Shared Function Flatten(parent As Control) As IEnumerable(Of Control)
        ' Lists descendants depth-first, each parent before its children, so controls nested
        ' inside a dialog's containers are found.
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Flatten(c)))
    End Function

    <Fact>
    Public Sub SaveWritesTheCaptureAsJpegAndWarnsBeforeOne()
        Dim shot = Forms.Screenshot
        shot.Show()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".jpeg")

        ' With no image captured, saving brings up a message with an OK button, writes no file and
        ' leaves the form visible.
        Assert.True(SaveAs(shot, path))
        Assert.False(File.Exists(path))
        Assert.True(shot.Visible)

        shot.PictureBox1.Image = New Bitmap(64, 48)
        Assert.False(SaveAs(shot, path))
        ' Image.FromFile keeps the file open until the image is disposed, so the Using block must
        ' end before File.Delete.
        Using written = Image.FromFile(path)
            Assert.Equal(ImageFormat.Jpeg.Guid, written.RawFormat.Guid)
            Assert.Equal(New Size(64, 48), written.Size)
        End Using
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub CloseHidesScreenshotAndShowsForm6()
        Dim shot = Forms.Screenshot
        shot.Show()
        Pump(Function() Form.ActiveForm Is shot, 5)
        shot.Button3.PerformClick()
        Pump(Function() Forms.Form6.Visible, 5)
        Assert.False(shot.Visible)
        Assert.True(Forms.Form6.Visible)
    End Sub
End Class
