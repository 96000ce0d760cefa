Imports System.Diagnostics

''' <summary>
''' Runs the built TelnoNor.exe under mono in a throwaway folder and checks both the files it swaps
''' and the program it then launches.
''' </summary>
Public Class TelnoNorTests
    ' TelnoNor.exe as its own build leaves it, found from this assembly's folder.
    Private Shared ReadOnly BuildDir As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../006_TelnoNor/src/bin/Debug"))

    <Fact>
    Public Sub ReplacesNewFilesAndStartsTheNamedProgram()
        ' A GUID in "N" format is 32 hex digits with no hyphens, so each run gets its own folder
        ' and never meets files left by an earlier run.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "telnonor" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        ' Every file of the build is copied so that the launcher runs from the same folder as
        ' A.txt and newA.txt, the files it is expected to act on.
        For Each f As String In Directory.GetFiles(BuildDir)
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
        File.WriteAllText(Path.Combine(dir, "A.txt"), "old")
        File.WriteAllText(Path.Combine(dir, "newA.txt"), "new")
        ' The program named by the argument writes a file beside itself when it runs.
        Dim options As New CodeDom.Compiler.CompilerParameters() With {.GenerateExecutable = True, .OutputAssembly = Path.Combine(dir, "Foo.exe")}
        Dim result = New Microsoft.CSharp.CSharpCodeProvider().CompileAssemblyFromSource(options,
            "class P { static void Main() { System.IO.File.WriteAllText(System.AppDomain.CurrentDomain.BaseDirectory + ""ran.txt"", ""yes""); } }")
        Assert.False(result.Errors.HasErrors)

        ' The argument is "Foo" with no extension, and the quotes keep a temp path that contains
        ' spaces together as one argument.
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(dir, "TelnoNor.exe") & """ Foo") With {.UseShellExecute = False})
        Assert.True(p.WaitForExit(60000))
        Dim ran As String = Path.Combine(dir, "ran.txt")
        Dim waited As Integer = 0
        ' Foo may still be running after the launcher exits, so ran.txt is polled every 200 ms for
        ' up to 20 s, which is at most 100 checks.
        While Not File.Exists(ran) AndAlso waited < 20000
            Threading.Thread.Sleep(200)
            waited += 200
        End While

        ' The content of newA.txt must now be in A.txt, and newA.txt itself must be gone.
        Assert.Equal("new", File.ReadAllText(Path.Combine(dir, "A.txt")))
        Assert.False(File.Exists(Path.Combine(dir, "newA.txt")))
        Assert.True(File.Exists(ran))
    End Sub
End Class
