Imports System.Reflection
''' <summary>
''' Console runner: runs every NUnit [Test] method of this assembly on the main thread (the forms need
''' one UI thread), in a fresh working folder with the database made from the shipped schema and the
''' site stand-in running, then prints "N passed, N failed".
''' </summary>
Public Module Runner
    Public Site As Process

    Public Function Main(ByVal args As String()) As Integer
        Dim work As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "work")
        IO.Directory.CreateDirectory(work)
        IO.Directory.SetCurrentDirectory(work)
        Fixtures.Sql(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Talvavex.sql")))
        IO.Directory.CreateDirectory(Talvavex.My.Settings.repositoryPath)
        Site = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ClassifiedsSite.exe") & """") With {.UseShellExecute = False})
        Threading.Thread.Sleep(1500)
        Dim passed, failed As Integer
        Try
            For Each t In GetType(Runner).Assembly.GetTypes().Where(Function(x) x.GetCustomAttributes(GetType(TestFixtureAttribute), True).Any()).OrderBy(Function(x) x.Name)
                For Each m In t.GetMethods().Where(Function(x) x.GetCustomAttributes(GetType(TestAttribute), True).Any()).OrderBy(Function(x) x.Name)
                    If args.Length > 0 AndAlso Not (t.Name & "." & m.Name).Contains(args(0)) Then Continue For
                    Try
                        m.Invoke(Activator.CreateInstance(t), Nothing)
                        passed += 1
                        Console.WriteLine("PASS " & t.Name & "." & m.Name)
                    Catch ex As TargetInvocationException
                        failed += 1
                        Console.WriteLine("FAIL " & t.Name & "." & m.Name & ": " & Describe(ex.InnerException) & vbLf & "Messages: " & String.Join(" / ", UI.Messages))
                    End Try
                Next
            Next
        Finally
            If Not Site.HasExited Then Site.Kill()
        End Try
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Console.Out.Flush()
        ' Mono's finalizer of a closed dialog can throw at shutdown, so leave without finalizers.
        _exit(If(failed = 0, 0, 1))
        Return 1
    End Function

    <Runtime.InteropServices.DllImport("libc")> Private Sub _exit(ByVal code As Integer)
    End Sub

    Private Function Describe(ByVal ex As Exception) As String
        Try
            Return ex.ToString()
        Catch
            Return ex.GetType().Name & ": " & ex.Message
        End Try
    End Function
End Module
