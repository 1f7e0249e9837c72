''' <summary>
''' Exercises Form1's Uninstall button against a fixed install folder and a Start Menu shortcut, and
''' checks that the built program launches under mono. Each uninstall test lays out files, then
''' calls PressUninstall, which clicks the button while a timer closes and counts every message box.
''' The test then asserts what is left on disk, how many boxes appeared and that the form was
''' disposed.
''' </summary>
Public Class UninstallTests
    Private Const Folder = "C:\RuneStar\"
    Private ReadOnly Shortcut As String = Environment.GetFolderPath(Environment.SpecialFolder.StartMenu) & "\Programs\RuneStar.lnk"

    Public Sub New()
        ' xUnit builds a new instance for each test, so each test runs from its own empty
        ' temporary working directory.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Sub

    ' Shows Form1, presses its Uninstall button and answers every message box; returns how many were shown.
    Private Shared Function PressUninstall(form As Form1) As Integer
        Dim boxes = 0
        Using answer As New Timer With {.Interval = 100}
            AddHandler answer.Tick, Sub()
                                        ' Ticks keep firing inside each message box's modal loop,
                                        ' closing every form but the one under test; ToList copies
                                        ' the collection first because closing a form changes
                                        ' Application.OpenForms.
                                        For Each open In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                                            open.Close()
                                            boxes += 1
                                        Next
                                    End Sub
            form.Show()
            answer.Start()
            CType(form.Controls("Button1"), Button).PerformClick()
        End Using
        ' Leaving the Using block has already disposed the timer, so no stray tick reaches a later
        ' test.
        Return boxes
    End Function

    <Fact>
    Public Sub RemovesTheFolderAndTheShortcut()
        Directory.CreateDirectory(Path.Combine(Folder, "sub"))
        File.WriteAllText(Path.Combine(Folder, "file.txt"), "")
        File.WriteAllText(Path.Combine(Folder, "sub", "file.txt"), "")
        File.WriteAllText(Shortcut, "")
        Dim form As New Form1()

        Assert.Equal(1, PressUninstall(form))
        Assert.False(Directory.Exists(Folder))
        Assert.False(File.Exists(Shortcut))
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub TellsWhatItCouldNotRemoveAndGoesOn()
        Dim locked = Path.Combine(Folder, "file.txt")
        Directory.CreateDirectory(Folder)
        File.WriteAllText(locked, "")
        File.WriteAllText(Shortcut, "")
        ' An immutable file stands in for one that the running client holds open.
        Process.Start("chattr", "+i """ & locked & """").WaitForExit()
        Try
            Dim form As New Form1()

            Assert.Equal(2, PressUninstall(form))
            Assert.True(File.Exists(locked))
            Assert.False(File.Exists(Shortcut))
            Assert.True(form.IsDisposed)
        Finally
            ' Clearing the flag in Finally lets the file be deleted again even when an assertion
            ' fails.
            Process.Start("chattr", "-i """ & locked & """").WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub TellsWhatItCouldNotFind()
        Dim form As New Form1()

        Assert.Equal(3, PressUninstall(form))
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub ProgramStarts()
        Using program = Process.Start("mono", """" & GetType(Form1).Assembly.Location & """")
            ' False means the process was still running after three seconds, so it started without
            ' exiting at once; Kill then ends it.
            Assert.False(program.WaitForExit(3000))
            program.Kill()
        End Using
    End Sub
End Class
