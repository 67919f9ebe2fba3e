<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives Form1 as its user would, with stubs/ first on PATH, so that stubs/cmd stands in for cmd.exe.
Public Class Form1Tests
    Implements IDisposable

    ' C: (DRIVE_C) and the working folder, new for each test
    Private ReadOnly drive As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' Field initializers run before the constructor body, so the form is built before DRIVE_C and
    ''' the working folder are set, and both are in place by the time Show is called.
    ''' </summary>
    Private ReadOnly form As New Jar_Convertor_v1.Form1
    ''' <summary>
    ''' Browse queues the replies, which the timer uses in order; captions records the title of
    ''' every modal dialog the timer meets, so a test can assert which boxes appeared.
    ''' </summary>
    Private ReadOnly replies As New Queue(Of Action(Of Form)), captions As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer still ticks inside the message loop of a modal dialog, so it can
    ''' answer dialogs while PerformClick is blocked waiting for them.
    ''' </summary>
    Private WithEvents answering As New Timer With {.Interval = 200, .Enabled = True}

    Sub New()
        ' The variable and the current directory are process-wide, which is why the assembly turns
        ' off parallel tests.
        Environment.SetEnvironmentVariable("DRIVE_C", drive)
        Environment.CurrentDirectory = drive
        form.Show()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        answering.Dispose()
        form.Dispose()
    End Sub

    <Fact>
    Sub StartShowsTheFormAndMakesJarfiles()
        Assert.Equal("Jar Convertor v1.0", form.Text)
        Assert.Equal("Not Started", form.Label2.Text)
        Assert.True(Directory.Exists(Path.Combine(drive, "jarfiles")))
    End Sub

    <Fact>
    Sub BrowseShowsTheChosenFile()
        ' With no reply queued, the timer closes the dialog, which counts as Cancel, and the label
        ' keeps its prompt.
        form.Button1.PerformClick() ' the dialog is closed: Cancel
        Assert.Equal("Select your java file", form.Label1.Text)

        Dim shortPath = Write("A.java")
        Browse(shortPath)
        ' Paths of at most 25 characters are shown in full, while the longer path in the next step
        ' only gets a summary.
        Assert.True(shortPath.Length <= 25)
        Assert.Equal(shortPath, form.Label1.Text)

        Browse(Write("sources/Hello.java"))
        Assert.Equal("Java file selected", form.Label1.Text)
    End Sub

    <Fact>
    Sub ConvertMakesARunnableJarInJarfiles()
        Browse(Write("java sources/Hello.java", "public class Hello { public static void main(String[] a) { System.out.println(""Hello from the jar""); } }"))
        form.Button2.PerformClick() ' Mono then cannot hand C:\jarfiles to a file manager, and says so in a box

        Assert.Equal("Completed", form.Label2.Text)
        Assert.Equal(100, form.ProgressBar1.Value)
        Assert.Contains("Main-Class: Hello", File.ReadAllLines(Path.Combine(drive, "manifest.txt")))
        Dim jar = Path.Combine(drive, "jarfiles", "Hello.jar")
        Assert.Equal("Hello from the jar", Run("java", "-jar """ & jar & """"))
    End Sub

    <Fact>
    Sub ConvertSaysSoAndStopsWhenAStepFails()
        ' A folder with the manifest's name makes writing the manifest fail, and exactly one box
        ' is expected to report it.
        Dim manifest = Directory.CreateDirectory(Path.Combine(drive, "manifest.txt")) ' cannot be written as a file
        Browse(Write("Hello.java", "public class Hello { }"))
        captions.Clear()
        form.Button2.PerformClick()
        Assert.Single(captions)

        manifest.Delete()
        ' Source that does not compile must leave the progress at 0 and no jar anywhere under the
        ' drive.
        Browse(Write("Hello.java", "public class Hello { not java }"))
        form.Button2.PerformClick()
        Assert.Equal(0, form.ProgressBar1.Value)
        Assert.Empty(Directory.GetFiles(drive, "*.jar", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Sub ConvertWarnsAndBrowsesAgainWithoutAJavaFile()
        ' The three cases are no file chosen, a file of another type, and a file with no
        ' extension; each must give the Attention box and then a fresh file dialog.
        For Each chosen In {Nothing, Write("notes.txt"), Write("Hello")}
            If chosen IsNot Nothing Then Browse(chosen)
            captions.Clear()
            form.Button2.PerformClick()
            Assert.Equal({"Attention", "Select your Java file"}, captions)
            Assert.Equal("Not Started", form.Label2.Text)
        Next
        Assert.Empty(Directory.GetFiles(drive, "*.jar", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Sub DevelopedByShowsTheStudioWhileTheMouseIsOnIt()
        Raise("OnMouseHover")
        Assert.Equal("DevStudio", form.Label5.Text)
        Assert.False(form.LinkLabel1.Visible)
        Raise("OnMouseLeave")
        Assert.Equal("Developed by", form.Label5.Text)
        Assert.True(form.LinkLabel1.Visible)
    End Sub

    Private Sub Raise(handler As String)
        ' OnMouseHover and OnMouseLeave are protected on Control, so reflection calls them on
        ' Label5 to raise the events without a real mouse.
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.Label5, {EventArgs.Empty})
    End Sub

    Private Function Write(name As String, Optional text As String = "") As String
        Dim file = Path.Combine(drive, name)
        ' Creates any subfolders in the name, such as "java sources", whose space checks that
        ' paths are quoted.
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    ' Browse, and type the file's path into the dialog
    Private Sub Browse(file As String)
        replies.Enqueue(Sub(dialog)
                            ' The editable combo box is the file name box of the dialog found
                            ' among Application.OpenForms.
                            dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                            dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                        End Sub)
        form.Button1.PerformClick()
    End Sub

    ' Answers each modal dialog that is open, with the next reply, else by closing it
    Private Sub answering_Tick(sender As Object, e As EventArgs) Handles answering.Tick
        ' Only a visible modal form counts, so the main form is never taken for a dialog.
        Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dialog Is Nothing Then Return
        captions.Add(dialog.Text)
        If replies.Count > 0 Then replies.Dequeue()(dialog) Else dialog.Close()
    End Sub

    Private Shared Function Run(program As String, arguments As String) As String
        ' Redirecting standard output requires UseShellExecute to be False.
        Dim start As New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using java = Process.Start(start)
            ' ReadToEnd returns once java closes its output, and Trim drops the line break that
            ' println adds.
            Return java.StandardOutput.ReadToEnd().Trim()
        End Using
    End Function
End Class
