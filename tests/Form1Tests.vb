Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Drives Form1 as the program creates it: the mouse events are raised on its own controls and
''' the confirmation is answered the way a user would, by closing the "Are you sure?" box.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test gets its own Form1,
    ''' and Dispose closes it afterwards.
    ''' </summary>
    Private ReadOnly form As New Form1

    Public Sub New()
        ' The form and its handlers load the pictures and write the script by relative name.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        ' Removing any script left by an earlier test lets AnsweringNoWritesNothing check that
        ' none exists, and means the other tests read only what their own click wrote.
        File.Delete("fileName.bat")
        ' Showing the form creates its window and makes form.Visible true, which
        ' WindowOpensWithItsPictures checks.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Sub Raise(name As String, onEvent As String)
        ' Calls the protected On* method of the named control through reflection, so the form's
        ' own handler for that event runs as if the mouse had caused it; an exception from the
        ' handler arrives wrapped in TargetInvocationException.
        GetType(Control).GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.Controls(name), {EventArgs.Empty})
    End Sub

    ''' <summary>Title of the box that reported a failure after the confirmation, if one showed.</summary>
    Private reported As String

    ''' <summary>Clicks the picture, gives the answer to the confirmation once it shows and closes a
    ''' box that follows it.</summary>
    Private Function ClickAndAnswer(name As String, answer As DialogResult) As Exception
        ' A Windows Forms timer ticks on the UI thread, so it still fires while a modal box runs
        ' its own message loop inside the click handler that Raise is waiting on.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       ' Passing over the form under test and boxes that already
                                       ' have a result means each tick answers at most one new
                                       ' box.
                                       If open Is form OrElse open.DialogResult <> DialogResult.None Then Continue For
                                       ' Any box other than the confirmation is taken as a failure
                                       ' report, and its title is kept so a test can assert which
                                       ' one followed.
                                       If open.Text <> "Are you sure?" Then reported = open.Text
                                       ' Setting DialogResult closes the modal box, so the
                                       ' confirmation gets the test's answer and any later box is
                                       ' dismissed with OK.
                                       open.DialogResult = If(open.Text = "Are you sure?", answer, DialogResult.OK) : Exit For
                                   Next
                               End Sub
        timer.Start()
        Try
            ' Raise returns only once every box that the click opened has been closed.
            Raise(name, "OnClick")
            Return Nothing
        Catch ex As TargetInvocationException
            ' Returning the handler's exception instead of rethrowing it lets a test assert on its
            ' type and origin.
            Return ex.InnerException
        Finally
            ' Disposing stops the timer, so it cannot answer boxes raised by later code.
            timer.Dispose()
        End Try
    End Function

    <Fact>
    Public Sub WindowOpensWithItsPictures()
        Assert.True(form.Visible)
        Assert.Equal("Choose Your DNS Setting", form.Controls("Label2").Text)
        For Each name In {"PictureBox3", "PictureBox4", "PictureBox5", "PictureBox6"}
            Assert.NotNull(CType(form.Controls(name), PictureBox).Image)
        Next
        For Each name In {"PictureBox1", "PictureBox2"}
            Assert.NotNull(form.Controls(name).BackgroundImage)
        Next
    End Sub

    <Theory>
    <InlineData("PictureBox3", "Security (Malware, Scam Sites, Phishing Sites, Etc.)")>
    <InlineData("PictureBox4", "Security + Pornography")>
    <InlineData("PictureBox5", "Security + Pornography + Mature Content")>
    <InlineData("PictureBox6", "Turn off DNS Blocking and Reset Settings")>
    Public Sub HoverDescribesTheLevelAndLeaveClearsIt(name As String, description As String)
        Raise(name, "OnMouseHover")
        Assert.Equal(description, form.Controls("Label4").Text)
        Assert.Equal(Color.Red, form.Controls("PictureBox7").BackColor)
        Raise(name, "OnMouseLeave")
        Assert.Equal("", form.Controls("Label4").Text)
        Assert.Equal(Color.White, form.Controls("PictureBox7").BackColor)
    End Sub

    <Theory>
    <InlineData("PictureBox3", "199.85.126.10", "199.85.127.10")>
    <InlineData("PictureBox4", "199.85.126.20", "199.85.127.20")>
    <InlineData("PictureBox5", "199.85.126.30", "199.85.127.30")>
    Public Sub ConfirmingALevelWritesItsServersAndLaunchesTheScript(name As String, dns1 As String, dns2 As String)
        ' No elevation prompt can be reached under Mono, so the launch fails and the window says so.
        Assert.Null(ClickAndAnswer(name, DialogResult.Yes))
        ' The failure box appears only after the script has been written, so the file can still be
        ' read below.
        Assert.Equal("Settings not changed", reported)
        Dim script = File.ReadAllText("fileName.bat")
        Assert.Contains("set DNS1=" & dns1, script)
        Assert.Contains("set DNS2=" & dns2, script)
        ' Doubled quotes are VB escapes, so the script itself contains name="%%l", a batch FOR
        ' loop variable.
        Assert.Contains("netsh int ipv4 set dns name=""%%l"" static %DNS1% primary validate=no", script)
        Assert.Contains("netsh int ipv4 add dns name=""%%l"" %DNS2% index=2 validate=no", script)
    End Sub

    <Fact>
    Public Sub ConfirmingTheResetWritesTheDhcpScript()
        Assert.Null(ClickAndAnswer("PictureBox6", DialogResult.Yes))
        Assert.Equal("Settings not changed", reported)
        Dim script = File.ReadAllText("fileName.bat")
        Assert.Contains("netsh interface ip set dns name=""%%l"" dhcp", script)
        Assert.DoesNotContain("static", script)
    End Sub

    <Fact>
    Public Sub AWorkingFolderThatCannotTakeTheScriptIsReported()
        ' Regular files cannot be created under /proc, so writing the script fails. The
        ' constructor resets the folder for the next test.
        Environment.CurrentDirectory = "/proc"
        Assert.Null(ClickAndAnswer("PictureBox5", DialogResult.Yes))
        Assert.Equal("Settings not changed", reported)
    End Sub

    <Fact>
    Public Sub AnsweringNoWritesNothing()
        ' Answering No leaves neither a failure box nor a script.
        Assert.Null(ClickAndAnswer("PictureBox3", DialogResult.No))
        Assert.False(File.Exists("fileName.bat"))
    End Sub

    <Fact>
    Public Sub TheStripLinksToTheWebsite()
        Raise("PictureBox7", "OnMouseHover")
        Assert.StartsWith("Go To ", form.Controls("Label1").Text)
        Raise("PictureBox7", "OnMouseLeave")
        Assert.Equal("", form.Controls("Label1").Text)
        ' DialogResult.None is passed because this click shows no confirmation. Opening the
        ' website throws, and the stack trace shows the exception came from the click handler.
        Dim launch = ClickAndAnswer("PictureBox7", DialogResult.None)
        Assert.IsType(Of Win32Exception)(launch)
        Assert.Contains("PictureBox7_Click", launch.StackTrace)
    End Sub
End Class
