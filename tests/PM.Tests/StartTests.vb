Imports System.Data.SQLite

''' <summary>J1, J2: a first start creates the database, shows the registration notice and the login, and reaches the sales screen.</summary>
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

End Class
