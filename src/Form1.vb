' Offers four clickable images that each ask for a yes/no confirmation, then write a Windows batch
' script to the working directory and launch it with elevation to change the DNS servers of
' network interfaces. Three of them give each enabled interface a static primary and secondary
' IPv4 server pair and differ only in the addresses they write. The fourth returns each enabled
' interface to DHCP-assigned DNS. Every script flushes the resolver cache and then deletes itself.
' Hover and leave handlers swap each image for an alternate bitmap loaded from disk, describe the
' option in a label and tint a seventh picture box, which opens a website when clicked.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Text
Imports System.IO


Public Class Form1

    ''' <summary>
    ''' Builds and runs the first static-server script. The second and third such handlers below
    ''' repeat this body and change only the two address values.
    ''' </summary>
    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        Dim done As MsgBoxResult
        Dim msgtxt As String
        msgtxt = "Are you sure you want to these settings?"
        done = MsgBox(msgtxt, vbYesNo, "Are you sure?")

        ' The dialog only offers Yes and No, so any result other than No goes on to write and run
        ' the script.
        If done = vbNo Then
            Exit Sub
        Else

            Dim sb As New StringBuilder
            sb.AppendLine("@echo off")
            sb.AppendLine("")
            sb.AppendLine(":: Google DNS")
            sb.AppendLine("set DNS1=199.85.126.10")
            sb.AppendLine("set DNS2=199.85.127.10")
            sb.AppendLine("")
            ' Inside a .bat file, for-variables need a doubled percent sign. The tokens 1, 2 and 3
            ' land in %%i, %%j and %%k, and the rest of the line lands in %%l, so interface names
            ' that contain spaces stay whole. The netsh header and separator lines do not start
            ' with "Enabled", so the test inside the loop skips them.
            sb.AppendLine("for /f ""tokens=1,2,3*"" %%i in ('netsh int show interface') do (")
            sb.AppendLine("    if %%i equ Enabled (")
            sb.AppendLine("        echo Changing ""%%l"" : %DNS1% + %DNS2%")
            ' The "set" call replaces any existing server list with DNS1 as the primary.
            ' validate=no skips netsh's reachability check, so the command does not wait on an
            ' unreachable server.
            sb.AppendLine("        netsh int ipv4 set dns name=""%%l"" static %DNS1% primary validate=no")
            ' The "add" call with index=2 appends DNS2 as the secondary. It must run after the
            ' "set" call, which would otherwise clear it.
            sb.AppendLine("        netsh int ipv4 add dns name=""%%l"" %DNS2% index=2 validate=no")
            sb.AppendLine("    )")
            sb.AppendLine(")")
            sb.AppendLine("")
            sb.AppendLine("ipconfig /flushdns")
            ' %~f0 expands to the script's own full path. A detached cmd deletes the file after
            ' "exit /b" ends the current script, so no copy of the generated script is left on
            ' disk.
            sb.AppendLine("start /b """" cmd /c del ""%~f0""&exit /b")
            sb.AppendLine(":EOF")

            Try
                ' The relative name resolves against the process's current directory. All four
                ' handlers use the same file name, so each click overwrites the previous script.
                System.IO.File.WriteAllText("fileName.bat", sb.ToString)

                Dim StartInfo As New ProcessStartInfo
                With StartInfo
                    .UseShellExecute = True
                    .FileName = "fileName.bat"
                    .WindowStyle = ProcessWindowStyle.Normal
                    ' With shell execution on, the "runas" verb shows the elevation prompt, and
                    ' netsh needs elevation to change interface settings. If the user declines the
                    ' prompt, Process.Start raises a Win32Exception, which the filter below
                    ' catches.
                    .Verb = "runas"
                End With

                Process.Start(StartInfo)
            Catch ex As Exception When TypeOf ex Is ComponentModel.Win32Exception OrElse TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                ' Only Win32, IO and access exceptions are reported here, and each reaches the
                ' user as a message box. Any other exception type passes up to the caller.
                MsgBox(ex.Message, vbExclamation, "Settings not changed")
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Each hover handler follows the same pattern: load a gray variant of the image from the
    ''' working directory, show the hand cursor, describe the option in Label4 and turn PictureBox7
    ''' red. The matching leave handler reverses each of these steps.
    ''' </summary>
    Private Sub PictureBox3_MouseHover(sender As Object, e As EventArgs) Handles PictureBox3.MouseHover
        ' A new Bitmap is created on every hover. The constructor throws if the file is missing
        ' from the current directory.
        PictureBox3.Image = New Bitmap("lowlevelgray.png")
        Cursor = Cursors.Hand
        Label4.Text = "Security (Malware, Scam Sites, Phishing Sites, Etc.)"
        PictureBox7.BackColor = Color.Red
    End Sub

    Private Sub PictureBox3_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox3.MouseLeave
        PictureBox3.Image = New Bitmap("lowlevelsm1.png")
        Cursor = Cursors.Default
        Label4.Text = ""
        PictureBox7.BackColor = Color.White
    End Sub

    Private Sub PictureBox4_MouseHover(sender As Object, e As EventArgs) Handles PictureBox4.MouseHover
        PictureBox4.Image = New Bitmap("mediumgray.png")
        Cursor = Cursors.Hand
        Label4.Text = "Security + Pornography"
        PictureBox7.BackColor = Color.Red
    End Sub

    Private Sub PictureBox4_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox4.MouseLeave
        PictureBox4.Image = New Bitmap("mediumlevelsm12.png")
        Cursor = Cursors.Default
        Label4.Text = ""
        PictureBox7.BackColor = Color.White
    End Sub

    Private Sub PictureBox5_MouseHover(sender As Object, e As EventArgs) Handles PictureBox5.MouseHover
        PictureBox5.Image = New Bitmap("ultimategray.png")
        Cursor = Cursors.Hand
        Label4.Text = "Security + Pornography + Mature Content"
        PictureBox7.BackColor = Color.Red
    End Sub

    Private Sub PictureBox5_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.Image = New Bitmap("ultimatesm.png")
        Cursor = Cursors.Default
        Label4.Text = ""
        PictureBox7.BackColor = Color.White
    End Sub

    Private Sub PictureBox6_MouseHover(sender As Object, e As EventArgs) Handles PictureBox6.MouseHover
        PictureBox6.Image = New Bitmap("cancelgray.png")
        Cursor = Cursors.Hand
        Label4.Text = "Turn off DNS Blocking and Reset Settings"
        PictureBox7.BackColor = Color.Red
    End Sub

    Private Sub PictureBox6_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox6.MouseLeave
        PictureBox6.Image = New Bitmap("cancelsm.png")
        Cursor = Cursors.Default
        Label4.Text = ""
        PictureBox7.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Resets DNS rather than setting servers. The loop matches enabled interfaces the same way as
    ''' the static handlers, but each interface is switched to DHCP.
    ''' </summary>
    Private Sub PictureBox6_Click(sender As Object, e As EventArgs) Handles PictureBox6.Click
        Dim done As MsgBoxResult
        Dim msgtxt As String
        msgtxt = "Are you sure you want to turn off and reset your DNS settings?"
        done = MsgBox(msgtxt, vbYesNo, "Are you sure?")

        If done = vbNo Then
            Exit Sub
        Else

            Dim sb As New StringBuilder
            sb.AppendLine("@echo off")
            sb.AppendLine("set DNS1=8.8.8.8")
            sb.AppendLine("set DNS2=8.8.4.4")
            sb.AppendLine("")
            sb.AppendLine("for /f ""tokens=1,2,3*"" %%i in ('netsh int show interface') do (")
            sb.AppendLine("    if %%i equ Enabled (")
            sb.AppendLine("        echo Changing ""%%l""")
            ' The "dhcp" source makes the interface take its DNS servers from DHCP. DNS1 and DNS2
            ' are not referenced anywhere in this loop.
            sb.AppendLine("  netsh interface ip set dns name=""%%l"" dhcp")
            sb.AppendLine("    )")
            sb.AppendLine("")
            sb.AppendLine(")")
            sb.AppendLine("")
            ' The cache is flushed so that earlier answers stop being served under the new
            ' settings. The script then removes itself the same way as the static scripts do.
            sb.AppendLine("ipconfig /flushdns")
            sb.AppendLine("start /b """" cmd /c del ""%~f0""&exit /b")

            Try
                System.IO.File.WriteAllText("fileName.bat", sb.ToString)

                Dim StartInfo As New ProcessStartInfo
                With StartInfo
                    .UseShellExecute = True
                    .FileName = "fileName.bat"
                    .WindowStyle = ProcessWindowStyle.Normal
                    .Verb = "runas"
                End With

                Process.Start(StartInfo)
            Catch ex As Exception When TypeOf ex Is ComponentModel.Win32Exception OrElse TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                MsgBox(ex.Message, vbExclamation, "Settings not changed")
            End Try

        End If
    End Sub

    ''' <summary>
    ''' With a URL string, Process.Start hands the link to the shell, which opens it in the default
    ''' browser.
    ''' </summary>
    Private Sub PictureBox7_Click(sender As Object, e As EventArgs) Handles PictureBox7.Click
        Process.Start("https://dns.norton.com/")
    End Sub

    Private Sub PictureBox7_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox7.MouseLeave
        Cursor = Cursors.Default
        Label1.Text = ""
    End Sub

    ''' <summary>
    ''' This hover uses Label1 rather than Label4, so its text can appear at the same time as an
    ''' option description.
    ''' </summary>
    Private Sub PictureBox7_MouseHover(sender As Object, e As EventArgs) Handles PictureBox7.MouseHover
        Cursor = Cursors.Hand
        Label1.Text = "Go To Norton ConnectSafe Website"
    End Sub

    ''' <summary>
    ''' Same flow as PictureBox3_Click. Only the DNS1 and DNS2 values written into the script
    ''' differ.
    ''' </summary>
    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        Dim done As MsgBoxResult
        Dim msgtxt As String
        msgtxt = "Are you sure you want to these settings?"
        done = MsgBox(msgtxt, vbYesNo, "Are you sure?")

        If done = vbNo Then
            Exit Sub
        Else
            Dim sb As New StringBuilder
            sb.AppendLine("@echo off")
            sb.AppendLine("")
            sb.AppendLine(":: Google DNS")
            sb.AppendLine("set DNS1=199.85.126.20")
            sb.AppendLine("set DNS2=199.85.127.20")
            sb.AppendLine("")
            sb.AppendLine("for /f ""tokens=1,2,3*"" %%i in ('netsh int show interface') do (")
            sb.AppendLine("    if %%i equ Enabled (")
            sb.AppendLine("        echo Changing ""%%l"" : %DNS1% + %DNS2%")
            sb.AppendLine("        netsh int ipv4 set dns name=""%%l"" static %DNS1% primary validate=no")
            sb.AppendLine("        netsh int ipv4 add dns name=""%%l"" %DNS2% index=2 validate=no")
            sb.AppendLine("    )")
            sb.AppendLine(")")
            sb.AppendLine("")
            sb.AppendLine("ipconfig /flushdns")
            sb.AppendLine("start /b """" cmd /c del ""%~f0""&exit /b")
            sb.AppendLine(":EOF")

            Try
                System.IO.File.WriteAllText("fileName.bat", sb.ToString)

                Dim StartInfo As New ProcessStartInfo
                With StartInfo
                    .UseShellExecute = True
                    .FileName = "fileName.bat"
                    .WindowStyle = ProcessWindowStyle.Normal
                    .Verb = "runas"
                End With

                Process.Start(StartInfo)
            Catch ex As Exception When TypeOf ex Is ComponentModel.Win32Exception OrElse TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                MsgBox(ex.Message, vbExclamation, "Settings not changed")
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Same flow as PictureBox3_Click again, with its own DNS1 and DNS2 values. Any change to the
    ''' script template has to be made in all three static handlers and in the reset handler.
    ''' </summary>
    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        Dim done As MsgBoxResult
        Dim msgtxt As String
        msgtxt = "Are you sure you want to these settings?"
        done = MsgBox(msgtxt, vbYesNo, "Are you sure?")

        If done = vbNo Then
            Exit Sub
        Else

            Dim sb As New StringBuilder
            sb.AppendLine("@echo off")
            sb.AppendLine("")
            sb.AppendLine(":: Google DNS")
            sb.AppendLine("set DNS1=199.85.126.30")
            sb.AppendLine("set DNS2=199.85.127.30")
            sb.AppendLine("")
            sb.AppendLine("for /f ""tokens=1,2,3*"" %%i in ('netsh int show interface') do (")
            sb.AppendLine("    if %%i equ Enabled (")
            sb.AppendLine("        echo Changing ""%%l"" : %DNS1% + %DNS2%")
            sb.AppendLine("        netsh int ipv4 set dns name=""%%l"" static %DNS1% primary validate=no")
            sb.AppendLine("        netsh int ipv4 add dns name=""%%l"" %DNS2% index=2 validate=no")
            sb.AppendLine("    )")
            sb.AppendLine(")")
            sb.AppendLine("")
            sb.AppendLine("ipconfig /flushdns")
            sb.AppendLine("start /b """" cmd /c del ""%~f0""&exit /b")
            sb.AppendLine(":EOF")

            Try
                System.IO.File.WriteAllText("fileName.bat", sb.ToString)

                Dim StartInfo As New ProcessStartInfo
                With StartInfo
                    .UseShellExecute = True
                    .FileName = "fileName.bat"
                    .WindowStyle = ProcessWindowStyle.Normal
                    .Verb = "runas"
                End With

                Process.Start(StartInfo)
            Catch ex As Exception When TypeOf ex Is ComponentModel.Win32Exception OrElse TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                MsgBox(ex.Message, vbExclamation, "Settings not changed")
            End Try

        End If
    End Sub

End Class
