' Runs every public Sub of the classes named *Tests, each on a fresh copy of the shipped data,
' and prints "N passed, N failed". "BadgeTests.exe exit" is the child process of the Exit test.
Imports System.Reflection
Imports System.Runtime.InteropServices

Public Module Runner
    Public Function Main(ByVal args() As String) As Integer
        If args.Length > 0 AndAlso args(0) = "exit" Then Return Harness.ExitChild(args(1))
        Dim passed, failed As Integer
        For Each t As Type In GetType(Runner).Assembly.GetTypes()
            If Not t.Name.EndsWith("Tests") Then Continue For
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                If args.Length > 0 AndAlso Not (t.Name & "." & m.Name).Contains(args(0)) Then Continue For
                Try
                    m.Invoke(Activator.CreateInstance(t), Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & t.Name & "." & m.Name)
                Catch ex As TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL " & t.Name & "." & m.Name & ": " & ex.InnerException.ToString())
                Finally
                    Harness.CloseAll()
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Console.Out.Flush()
        ' Mono may crash freeing fonts in its shutdown and then hang, so the runner ends without it.
        EndProcess(If(failed = 0 AndAlso passed > 0, 0, 1))
        Return 1
    End Function

    <DllImport("libc", EntryPoint:="_exit")>
    Private Sub EndProcess(ByVal code As Integer)
    End Sub
End Module
