''' <summary>
''' Runs an external program with the given arguments and blocks until it exits, and shows an error
''' box naming the program if it cannot be started.
''' </summary>
Module mdlShellAndWait
    Public Sub ShellAndWait(ByVal ProcessPath As String, ByVal Arguments As String)
        Try
            Dim myProcess As New System.Diagnostics.Process()
            myProcess.StartInfo.FileName = ProcessPath
            myProcess.StartInfo.Arguments = Arguments
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            myProcess.Start()
            myProcess.WaitForExit()
            myProcess.Close()
        Catch
            MessageBox.Show("Could not start process " & ProcessPath, "Error")
        End Try
    End Sub
End Module
