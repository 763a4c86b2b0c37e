' Runs every public Sub of the test classes on this (the UI) thread and prints "N passed, N failed".
Imports System.Reflection

''' <summary>
''' Finds every type whose name ends in "Tests" and runs each public instance method declared on it,
''' each on a new instance created by Activator, counting passes and failures. A first command-line
''' argument runs only methods whose "Type.Method" name contains it. The exit code is 0 only when
''' none failed.
''' </summary>
Module Runner

    <STAThread()>
    Function Main(ByVal args() As String) As Integer
        Dim passed As Integer = 0, failed As Integer = 0
        For Each t As Type In GetType(Runner).Assembly.GetTypes().Where(Function(x) x.Name.EndsWith("Tests"))
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                If args.Length > 0 AndAlso Not (t.Name & "." & m.Name).Contains(args(0)) Then Continue For
                ' Settings are removed before every test, so saved connections and options never
                ' carry over; False avoids an error when the key is absent.
                Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Vision\SerductSQL", False)
                Try
                    m.Invoke(Activator.CreateInstance(t), Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & t.Name & "." & m.Name)
                Catch ex As TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL " & t.Name & "." & m.Name & ": " & ex.InnerException.ToString)
                End Try
                ' Forms left open are disposed so they don't remain in Application.OpenForms for
                ' the next test.
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    f.Dispose()
                Next
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return IIf(failed = 0, 0, 1)
    End Function

End Module
