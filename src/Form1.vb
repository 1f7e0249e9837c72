''' <summary>
''' Removes an installed program with one button click: it deletes a fixed folder on C: with all its
''' contents, then the program's Start Menu shortcut, and closes the form. A message box tells the
''' user when either item is missing or the folder cannot be fully removed.
''' </summary>
Public Class Form1
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If My.Computer.FileSystem.DirectoryExists("C:\RuneStar\") Then
            Try
                My.Computer.FileSystem.DeleteDirectory("C:\RuneStar\", FileIO.DeleteDirectoryOption.DeleteAllContents)
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
                MessageBox.Show("Could not remove all of C:\RuneStar\ (" & ex.Message & "). Please close RuneStar and try again, or remove what is left yourself.")
            End Try
        Else
            MessageBox.Show("Could not find C:\RuneStar\. It may have already been removed, if not please try and remove it yourself.")
        End If

        ' The shortcut is looked for only in the current user's Start Menu Programs folder.
        If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.StartMenu) & "\Programs\RuneStar.lnk") Then
            My.Computer.FileSystem.DeleteFile(Environment.GetFolderPath(Environment.SpecialFolder.StartMenu) & "\Programs\RuneStar.lnk")
        Else
            MessageBox.Show("Could not delete " & Environment.GetFolderPath(Environment.SpecialFolder.StartMenu) & "\Programs\RuneStar.lnk. This is the start menu shortcut which should be in a similar directory or simply remove from the Start Menu.")
        End If

        ' This message shows even after a failure message above, because neither branch leaves the
        ' handler early.
        MessageBox.Show("Everything should now be removed.")
        Close()
    End Sub
End Class
