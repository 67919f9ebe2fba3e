Imports System.Windows
Imports System.IO
Imports System.Drawing.Drawing2D

''' <summary>
''' Turns one selected .java file into an executable jar by running cmd, javac and jar as elevated,
''' hidden child processes. The Compile button starts a synchronous chain on the UI thread: copy
''' brings the source into the current directory, writeManifest writes manifest.txt, compile runs
''' javac, and makeJar builds the jar and calls copyJar, which copies it to C:\jarfiles and opens
''' that folder. Each stage calls the next from inside its own Try block, so an exception ends the
''' chain with a message box. The shared shell field holds the latest child process for
''' waitForShell, while jname and address carry the selection between stages.
''' </summary>
Public Class Form1


    ''' <summary>
    ''' Both are set by copy and read by later stages: jname is the file name before its first dot,
    ''' and cname is the Main-Class manifest line built from it.
    ''' </summary>
    Dim cname, jname
    ''' <summary>
    ''' Set to 1 on the first failed jar copy and never reset here, so copyJar retries at most once
    ''' per program run.
    ''' </summary>
    Dim retries = 0
    Dim extension
    Dim address As String
    ''' <summary>
    ''' Every launch overwrites this, and waitForShell waits on whatever it holds at the time.
    ''' </summary>
    Dim shell As Process
    ''' <summary>
    ''' Ticks every 100 ms and disables itself once the progress bar reaches 100.
    ''' </summary>
    Dim WithEvents tmrStatus As New Timer With {.Interval = 100, .Enabled = True}

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            ' Creates the folder that copyJar copies into; "runas" asks for elevation, and if the
            ' prompt is declined Process.Start throws into the Catch below.
            Dim startinfo As New ProcessStartInfo("cmd", "/c mkdir c:\jarfiles")
            startinfo.UseShellExecute = True
            startinfo.WorkingDirectory = ""
            startinfo.Verb = "runas"
            startinfo.WindowStyle = ProcessWindowStyle.Hidden
            shell = Process.Start(startinfo)

            waitForShell()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Label2.ForeColor = Color.Black
        Label1.Text = "Select your java file"
        Label2.Text = "Not Started"
        ProgressBar1.Value = 0
        OpenFileDialog1.Title = "Select your Java file"
        OpenFileDialog1.Filter = "Java Files (*.java)|*.java|All Files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        Label1.Text = OpenFileDialog1.FileName
        ' address keeps the full path even when the label is shortened below; a cancelled dialog
        ' leaves FileName empty.
        address = Label1.Text


        If Label1.Text = "" Then
            Label1.Text = "Select your java file"
        End If

        Dim length = Label1.Text.Length

        ' Paths over 25 characters are replaced by a fixed message so the label stays short, while
        ' copy reads address rather than the label.
        If length > 25 Then
            Label1.Text = "Java file selected"
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click


        ' Both the placeholder text and an empty label mean no selection, and the file dialog is
        ' reopened.
        If (Label1.Text = "Select your java file") Or Label1.Text = "" Then
            MessageBox.Show("Select java file to convert", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Button1.PerformClick()

        Else
            Label2.Text = "Working"
            Label2.ForeColor = Color.Yellow
            copy()
        End If


    End Sub

    Function copy()

        Dim fileName As String, result As String(), arguments As String

        Try

            ' Keeps only the part after the last directory separator, e.g. C:\src\Hello.java gives
            ' Hello.java.
            fileName = (address.Substring(address.LastIndexOf(Path.DirectorySeparatorChar) + 1))
            result = fileName.Split(".")

            ' The name is split on every dot, so Hello.java yields "java" but a.b.java yields "b"
            ' and is rejected; a name with no dot throws and reaches the invalid-path message.
            extension = result(1)

            If extension = "java" Then

                jname = result(0)
                cname = "Main-Class: " & jname

                ' copy with only a source argument copies into the current directory, where javac
                ' and jar later find the file by its bare name.
                arguments = "/c copy """ & address & """"
                Dim startinfo As New ProcessStartInfo("cmd", arguments)
                startinfo.UseShellExecute = True
                startinfo.WorkingDirectory = ""
                startinfo.Verb = "runas"
                startinfo.WindowStyle = ProcessWindowStyle.Hidden
                shell = Process.Start(startinfo)
                Label2.Text = "Working"

                waitForShell()
                ' Runs once the copy process ends, whatever its exit code.
                writeManifest()

            Else
                Label2.Text = "Not Started"
                MessageBox.Show("Select a valid java file", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Button1.PerformClick()

            End If
        Catch ex As Exception
            Label2.Text = "Not Started"
            MessageBox.Show("The file path is not valid", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Button1.PerformClick()

        End Try

        Return 0
    End Function

    Public Function waitForShell()

        Try

            shell.WaitForExit()

        Catch ex As Exception

        End Try

        Return 0
    End Function

    Function writeManifest()
        Try
            Dim FILE_NAME As String = "manifest.txt"

            ' The loop writes only entries 0 to 2, and entry 2 is never assigned, so an empty line
            ' follows the Main-Class line.
            Dim TextLine(4) As String
            TextLine(0) = "Manifest-Version: 1.2"
            TextLine(1) = cname
            TextLine(3) = ""
            TextLine(4) = ""

            Dim loop1 As Integer, objWriter As New System.IO.StreamWriter(FILE_NAME)

            For loop1 = 0 To 2
                objWriter.WriteLine(TextLine(loop1))
            Next

            objWriter.Close()
            compile()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

        Return 0
    End Function

    Function compile()
        Dim argument1
        argument1 = ("/c javac """ + jname + ".java""")
        Label2.Text = "Working."

        Try
            Dim startinfo As New ProcessStartInfo("cmd", argument1)

            startinfo.UseShellExecute = True
            startinfo.WorkingDirectory = ""
            startinfo.Verb = "runas"
            startinfo.WindowStyle = ProcessWindowStyle.Hidden
            shell = Process.Start(startinfo)
            waitForShell()
            ' javac reports errors through a non-zero exit code, and turning that into an
            ' exception stops the chain before makeJar.
            If shell.ExitCode <> 0 Then Throw New Exception("javac could not compile " + jname + ".java")
            Label2.Text = "added manifiest"
            System.Threading.Thread.Sleep(1000)
            makeJar()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return 0
    End Function

    Function makeJar()
        Dim arguments1
        showProgress(ProgressBar1)
        ' For jname Hello this runs jar cvfm "Hello.jar" manifest.txt "Hello.class"; the f and m
        ' letters pair with the jar name and the manifest, in that order.
        arguments1 = ("/c jar cvfm """ + jname + ".jar"" manifest.txt """ + jname + ".class""")

        Try
            Dim startinfo As New ProcessStartInfo("cmd", arguments1)

            startinfo.UseShellExecute = True
            startinfo.WorkingDirectory = ""
            startinfo.Verb = "runas"
            startinfo.WindowStyle = ProcessWindowStyle.Hidden
            shell = Process.Start(startinfo)
            waitForShell()
            Label2.Text = "Completed"
            System.Threading.Thread.Sleep(1000)
            copyJar()
            ' By now shell holds copyJar's own copy process, so this waits on that.
            waitForShell()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Shows fixed steps of 0, 10, 50, 70 and 100 with blocking sleeps of 200 ms plus 3×450 ms,
    ''' then one more second. It runs before the jar command starts, not in step with it.
    ''' </summary>
    Sub showProgress(ByVal ProgressBarToUse As ProgressBar)

        With ProgressBarToUse
            .Value = 0
            Threading.Thread.Sleep(200)
            Label2.Text = "Working."
            .Value = 10
            Threading.Thread.Sleep(450)
            .Value = 50
            Label2.Text = "Working.."
            Threading.Thread.Sleep(450)
            .Value = 70
            Label2.Text = "Working..."
            Threading.Thread.Sleep(450)
            .Value = 100
        End With

        ' After the With block the value is 100 here, so the label switches to Completed and turns
        ' green.
        If ProgressBar1.Value = 100 Then
            Label2.Text = "Completed"
            Label2.ForeColor = Color.LimeGreen
            Threading.Thread.Sleep(1000)
        End If

    End Sub

    Private Sub tmrStatus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStatus.Tick

        If ProgressBar1.Value = 100 Then
            tmrStatus.Enabled = False
        End If

    End Sub

    Private Sub ProgressBar1_Click(sender As Object, e As EventArgs) Handles ProgressBar1.Click

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    ''' <summary>
    ''' Besides restyling the label, a click opens a web page through the shell.
    ''' </summary>
    Private Sub Label5_MouseClick(sender As Object, e As MouseEventArgs) Handles Label5.MouseClick

        Label5.Text = "DevStudio"
        Label5.ForeColor = Color.Maroon
        Dim myFont As New Font("Microsoft Sans Serif", 8, FontStyle.Underline)
        Label5.Font = myFont
        Process.Start("http://www.devstudio.example")
        Label5.Cursor = Cursors.Hand
        LinkLabel1.Visible = False

    End Sub


    ''' <summary>
    ''' Hover and MouseLeave swap the label between a plain caption and an underlined link look,
    ''' hiding LinkLabel1 while the link look is shown.
    ''' </summary>
    Private Sub Label5_MouseHover(sender As Object, e As EventArgs) Handles Label5.MouseHover


        Dim myFont As New Font("Microsoft Sans Serif", 8, FontStyle.Underline)
        Label5.Font = myFont

        Label5.Text = "DevStudio"
        Label5.Cursor = Cursors.Hand
        Label5.ForeColor = Color.Maroon
        LinkLabel1.Visible = False

    End Sub

    Private Sub Label5_MouseLeave(sender As Object, e As EventArgs) Handles Label5.MouseLeave


        Dim myFont As New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
        Label5.Font = myFont
        Label5.ForeColor = Color.Black
        Label5.Cursor = Cursors.Arrow
        Label5.Text = "Developed by"
        LinkLabel1.Visible = True

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Process.Start("https://www.facebook.com/arun.example")
    End Sub

    Function copyJar()

        Me.Refresh()

        System.Threading.Thread.Sleep(500)
        Dim argument
        Dim destination As String
        destination = "C:\jarfiles"


        ' The jar built in the current directory is copied by its bare name into destination.
        argument = ("/c copy """ + jname + ".jar"" " + destination)

        Try

            Dim startinfo As New ProcessStartInfo("cmd", argument)

            startinfo.UseShellExecute = True
            startinfo.WorkingDirectory = ""
            startinfo.Verb = "runas"
            startinfo.WindowStyle = ProcessWindowStyle.Hidden
            shell = Process.Start(startinfo)
            waitForShell()

        Catch ex As Exception
            ' On the first failure this waits a second and calls itself once; after that retry
            ' returns, this call also goes on to open the folder.
            System.Threading.Thread.Sleep(1000)
            If retries = 0 Then
                retries = 1
                copyJar()
            End If

        End Try

        System.Threading.Thread.Sleep(500)
        ' Opens the destination folder through the shell once the copy has finished or been
        ' retried.
        Process.Start(destination)
        Return 0
    End Function

End Class
