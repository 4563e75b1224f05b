' Runs this assembly's NUnit tests in-process (dotnet test does not run net48 tests on Mono),
' prints each failure and closes with the line "N passed, N failed".
Module Program

    Function Main() As Integer
        Dim runner As New NUnitTestAssemblyRunner(New DefaultTestAssemblyBuilder())
        runner.Load(GetType(Program).Assembly, New Dictionary(Of String, Object) From {{NUnit.FrameworkPackageSettings.NumberOfTestWorkers, 0}})
        Dim result As ITestResult = runner.Run(New FailurePrinter(), TestFilter.Empty)
        Console.WriteLine(result.PassCount & " passed, " & result.FailCount & " failed")
        Return If(result.FailCount = 0 AndAlso result.PassCount > 0, 0, 1)
    End Function

    Private Class FailurePrinter
        Implements ITestListener

        ' NUnit redirects Console.Out while a test runs; failures go to the real one.
        Private ReadOnly Out As IO.TextWriter = Console.Out

        Public Sub TestFinished(result As ITestResult) Implements ITestListener.TestFinished
            If Not result.Test.IsSuite AndAlso result.ResultState.Status = TestStatus.Failed Then
                Out.WriteLine("FAILED " & result.FullName & ": " & result.Message & vbLf & result.StackTrace)
            End If
        End Sub

        Public Sub TestStarted(test As ITest) Implements ITestListener.TestStarted
        End Sub

        Public Sub TestOutput(output As TestOutput) Implements ITestListener.TestOutput
        End Sub

        Public Sub SendMessage(message As TestMessage) Implements ITestListener.SendMessage
        End Sub
    End Class

    ''' <summary>Calls a control's protected On… method, as a real mouse or click would.</summary>
    Friend Sub Raise(control As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {e})
    End Sub

    Friend Sub Mouse(control As Control, method As String, p As Point)
        Raise(control, method, New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
    End Sub

    ''' <summary>The middle of entry i, as the menu's last paint laid it out.</summary>
    Friend Function EntryCenter(menu As Control, i As Integer) As Point
        Dim r As Rectangle = CType(menu.GetType().GetField("MenuRectangles", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(menu), Rectangle())(i)
        Return New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
    End Function

    Friend Sub Click(menu As Control, p As Point)
        Mouse(menu, "OnMouseDown", p)
        Mouse(menu, "OnMouseUp", p)
    End Sub

End Module
