Imports System.Data.SQLite
Imports System.Diagnostics

''' <summary>A first start creates the database, shows the registration notice and the login, and reaches the sales screen.</summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartReachesTheSalesScreenAfterLogin()
        FreshDatabase()
        Dim steps = StartSteps("1234")
        steps.Add(Function()
                      Dim f = Global.PM.My.MyProject.Forms.Form1
                      If Not f.Visible OrElse OpenForm("Form39") IsNot Nothing Then Return False
                      Assert.Equal("1234", Global.PM.LogIn)
                      Assert.Equal("Admin", Global.PM.EmpFN)
                      Assert.True(f.Text1.Visible)
                      Assert.True(f.MainMenu1.Items.Count > 0)
                      Return True
                  End Function)
        Dim failure = Run(steps)
        Assert.True(failure Is Nothing, failure)
        Assert.True(IO.File.Exists(IO.Path.Combine(ProgramFolder, "PM.db3")))
    End Sub

    <Fact>
    Public Sub AWrongPasswordIsRefusedAndTheLoginStaysOpen()
        FreshDatabase()
        Dim refused As String = Nothing
        Dim steps = StartSteps("9999")
        steps.Add(Function()
                      refused = MessageBoxText()
                      If refused Is Nothing Then Return False
                      Return AnswerMessageBox()
                  End Function)
        steps.Add(Function() Login("1234"))
        steps.Add(Function() OpenForm("Form39") Is Nothing AndAlso Global.PM.LogIn = "1234")
        Dim failure = Run(steps)
        Assert.True(failure Is Nothing, failure)
        Assert.Equal("Access Denied!", refused)
    End Sub

    ''' <summary>An unregistered copy past the demo limit says so and ends before the login, as a user sees it.</summary>
    <Fact>
    Public Sub ThePastDemoLimitEndsTheProgramBeforeTheLogin()
        FreshDatabase()
        Dim steps = StartSteps("1234")
        steps.Add(Function() OpenForm("Form39") Is Nothing AndAlso Global.PM.My.MyProject.Forms.Form1.Visible)
        Dim failure = Run(steps)
        Assert.True(failure Is Nothing, failure)
        SalesProgram.Db("WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 300) INSERT INTO Invoice (InvoiceID) SELECT i FROM n")
        ' End stops the whole process, so the program runs on its own; xdotool clicks for the user.
        Dim start As New ProcessStartInfo("mono", "PM.exe") With {.WorkingDirectory = ProgramFolder, .UseShellExecute = False}
        start.EnvironmentVariables("TMPDIR") = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "pm-demo-limit")).FullName
        Dim program = Process.Start(start)
        Try
            Assert.True(ClickWindow("Continue"), "no registration notice")
            Assert.True(ClickWindow("Oh NO!", "OK"), "no expiry message")
            Assert.True(program.WaitForExit(30000), "the program did not end")
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    ''' <summary>Waits for a shown window of the name, then clicks it, or the button of the name given in it.</summary>
    Private Shared Function ClickWindow(name As String, Optional button As String = Nothing) As Boolean
        For i = 1 To 150
            If Xdotool("search --onlyvisible --name ""^" & name & "$""") <> "" Then
                Dim target = Xdotool("search --onlyvisible --name ""^" & If(button, name) & "$""").Split(CChar(vbLf))(0)
                Xdotool("mousemove --window " & target & " 5 5 click 1")
                Return True
            End If
            Threading.Thread.Sleep(200)
        Next
        Return False
    End Function

    Private Shared Function Xdotool(args As String) As String
        Dim p = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output = p.StandardOutput.ReadToEnd().Trim()
        p.WaitForExit()
        Return output
    End Function

End Class
