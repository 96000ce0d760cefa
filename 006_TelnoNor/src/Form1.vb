''' <summary>
''' Replaces each file in the application folder whose name starts with "new" with a copy under the
''' unprefixed name, then starts the executable named by the first command-line argument and ends
''' the process. The load handler runs this on a background thread, which sets the topmost form's
''' progress bar only through Invoke.
''' </summary>
Public Class Form1

    Public Delegate Sub _setProgress(ByVal progress As Integer)

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
    Private Sub setProgress(ByVal progress As Integer)
        ProgressBar1.Value = progress
    End Sub
    Private Sub renamer()
        Dim delegateSetProgress As New _setProgress(AddressOf setProgress)
        ' The stepped values and one-second pauses move the bar before any file work begins.
        Invoke(delegateSetProgress, 20)
        System.Threading.Thread.Sleep(1000)
        Invoke(delegateSetProgress, 40)
        System.Threading.Thread.Sleep(1000)
        Invoke(delegateSetProgress, 70)
        System.Threading.Thread.Sleep(1000)


        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        For Each file As String In System.IO.Directory.GetFiles(dir)
            Dim pathParts As String() = file.Split("\"c, "/"c)
            Dim fileName As String = pathParts(pathParts.Length - 1)
            If fileName.Length >= 3 AndAlso fileName.Substring(0, 3) = "new" Then
                ' For example "newApp.exe" overwrites "App.exe", then is deleted.
                System.IO.File.Copy(dir & fileName, dir & fileName.Substring(3), True)
                System.IO.File.Delete(dir & fileName)
            End If
        Next
        Try
            ' Index 1 is the first argument after the program path; if it is absent, the exception
            ' is swallowed and nothing is started.
            Dim fileToLaunch As String = Environment.GetCommandLineArgs(1)
            System.Diagnostics.Process.Start(dir & fileToLaunch & ".exe")
        Catch ex As Exception
        End Try

        End
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TopMost = True
        ProgressBar1.Maximum = 100
        ProgressBar1.Value = 10

        Dim t As New System.Threading.Thread(AddressOf renamer)
        t.Start()
    End Sub
End Class
