Imports System.IO
Imports System.Threading

''' <summary>
''' Starts PM's main form the way the program does (the default instance of Form1, on a fresh
''' PM.db3 in the program's folder) on a UI thread of its own, and plays a script there: each step
''' is tried on every tick of a timer until it says it is done, so modal dialogs (registration
''' notice, login, message boxes) are answered as a user would answer them.
''' </summary>
Public Module ProgramRun

    Public ReadOnly Property ProgramFolder As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>Deletes the databases so that the next start creates them as a first start does.</summary>
    Public Sub FreshDatabase()
        For Each f In Directory.GetFiles(ProgramFolder, "*.db3")
            File.Delete(f)
        Next
    End Sub

    ''' <summary>
    ''' Disposes every default-instance form (My.Forms) on the UI thread: one left to the
    ''' finalizer makes Mono's Form.Dispose throw on the finalizer thread and ends the process.
    ''' </summary>
    Private Sub DisposeDefaultForms()
        Dim forms = Global.PM.My.MyProject.Forms
        For Each field In forms.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
            Dim f = TryCast(field.GetValue(forms), Form)
            If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Dispose()
        Next
    End Sub

    ''' <summary>The open form of the given name, or Nothing.</summary>
    Public Function OpenForm(name As String) As Form
        For Each f As Form In Application.OpenForms
            If f.Name = name AndAlso f.Visible Then Return f
        Next
        Return Nothing
    End Function

    ''' <summary>The text of an open message box (Mono's MessageBoxForm), or Nothing.</summary>
    Public Function MessageBoxText() As String
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Return If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>Answers the open message box with its first button (OK / Yes).</summary>
    Public Function AnswerMessageBox(Optional result As DialogResult = DialogResult.OK) As Boolean
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                f.DialogResult = result
                f.Close()
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>Continue past the registration notice, then log in with the password.</summary>
    Public Function StartSteps(password As String) As List(Of Func(Of Boolean))
        Return New List(Of Func(Of Boolean)) From {
            Function()
                Dim f = OpenForm("Form11")
                If f Is Nothing Then Return False
                Click(f, "Button2")
                Return True
            End Function,
            Function() Login(password)}
    End Function

    ''' <summary>Types the password into the open login dialog and presses OK.</summary>
    Public Function Login(password As String) As Boolean
        Dim f = OpenForm("Form39")
        If f Is Nothing Then Return False
        f.Controls.Find("Text1", True)(0).Text = password
        Click(f, "Button1")
        Return True
    End Function

    ' Clicks a button of the form after the current timer tick: Mono fires no tick while one
    ' runs, so a dialog that the click opens must not be opened inside it.
    Public Sub Click(f As Form, button As String)
        Dim b = CType(f.Controls.Find(button, True)(0), Button)
        f.BeginInvoke(New Action(Sub() b.PerformClick()))
    End Sub

    ''' <summary>
    ''' Runs Form1 with the steps; the run ends after the last step (Form1 is then closed) or at the
    ''' time limit. Returns what went wrong, or Nothing. With a list of errors, an exception that
    ''' the program leaves unhandled is added to it and the run goes on.
    ''' </summary>
    Public Function Run(steps As List(Of Func(Of Boolean)), Optional seconds As Integer = 120, Optional errors As List(Of String) = Nothing) As String
        Dim failure As String = Nothing
        Dim ui As New Thread(
            Sub()
                Dim index = 0
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
                Dim started = DateTime.Now
                AddHandler timer.Tick,
                    Sub()
                        Try
                            If (DateTime.Now - started).TotalSeconds > seconds Then
                                failure = "time limit at step " & index & If(MessageBoxText() Is Nothing, "", ", message: " & MessageBoxText())
                            ElseIf index < steps.Count AndAlso steps(index)() Then
                                index += 1
                            End If
                        Catch ex As Exception
                            failure = "step " & index & ": " & ex.ToString()
                        End Try
                        If failure IsNot Nothing OrElse index >= steps.Count Then
                            timer.Stop()
                            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                f.Dispose()
                            Next
                            DisposeDefaultForms()
                            Application.ExitThread()
                        End If
                    End Sub
                AddHandler Application.ThreadException,
                    Sub(s, e)
                        If errors Is Nothing Then failure = If(failure, e.Exception.ToString()) Else errors.Add(e.Exception.ToString())
                    End Sub
                timer.Start()
                Try
                    Application.Run(Global.PM.My.MyProject.Forms.Form1)
                Catch ex As Exception
                    failure = If(failure, ex.ToString())
                End Try
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        If Not ui.Join(TimeSpan.FromSeconds(seconds + 30)) Then Return If(failure, "the program did not end")
        Return failure
    End Function

End Module
