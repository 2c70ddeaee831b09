Imports System.Data.SQLite
Imports System.Threading

''' <summary>
''' One start of the program (fresh database, registration notice, login 1234) kept running for a
''' whole test class. Play hands steps to Form1's own thread, where they are tried on every tick
''' of ProgramRun's timer until each says it is done, also while a modal dialog of the program is
''' open, so a step can answer the dialog an earlier step opened.
''' </summary>
Public Class SalesProgram
    Implements IDisposable

    Private ReadOnly pending As New List(Of Func(Of Boolean))
    Private running As Integer
    Private posted As Boolean
    Private failure As String
    Private ended As String
    Private closing As Boolean
    Private ReadOnly runner As Thread

    Public Sub New()
        FreshDatabase()
        Dim steps = StartSteps("1234")
        steps.Add(Function() OpenForm("Form39") Is Nothing AndAlso Global.PM.My.MyProject.Forms.Form1.Visible)
        steps.Add(AddressOf Pump)
        runner = New Thread(Sub() ended = If(Run(steps, 3000), "the program ended"))
        runner.Start()
    End Sub

    ''' <summary>
    ''' Called on every tick: hands the next step to Form1's message queue, so that it runs outside
    ''' the timer's tick and the timer keeps ticking inside any dialog the step opens.
    ''' </summary>
    Private Function Pump() As Boolean
        Dim s As Func(Of Boolean)
        SyncLock pending
            If closing Then Return True
            If pending.Count = 0 OrElse posted Then Return False
            s = pending(0)
            pending.RemoveAt(0)
            posted = True
        End SyncLock
        Global.PM.My.MyProject.Forms.Form1.BeginInvoke(New Action(Sub() Perform(s)))
        Return False
    End Function

    Private Sub Perform(s As Func(Of Boolean))
        SyncLock pending
            posted = False
            running += 1
        End SyncLock
        Dim done As Boolean
        Try
            done = s()
        Catch ex As Exception
            SyncLock pending
                failure = If(failure, ex.ToString())
                pending.Clear()
            End SyncLock
            done = True
        End Try
        SyncLock pending
            If Not done Then pending.Insert(0, s)
            running -= 1
        End SyncLock
    End Sub

    ''' <summary>Plays the steps in order; returns what went wrong, or Nothing.</summary>
    Public Function Play(steps As IEnumerable(Of Func(Of Boolean)), Optional seconds As Integer = 40) As String
        SyncLock pending
            failure = Nothing
            pending.AddRange(steps)
        End SyncLock
        Dim limit = DateTime.Now.AddSeconds(seconds)
        Do
            Thread.Sleep(100)
            SyncLock pending
                If failure IsNot Nothing OrElse (pending.Count = 0 AndAlso running = 0 AndAlso Not posted) Then Return failure
                If ended IsNot Nothing Then Return ended
                If DateTime.Now > limit Then
                    failure = "time limit with " & pending.Count & " steps left" & If(MessageBoxText() Is Nothing, "", ", message: " & MessageBoxText())
                    pending.Clear()
                    Return failure
                End If
            End SyncLock
        Loop
    End Function

    ''' <summary>A command on PM.db3 with its values as @p0, @p1, ...; returns the first column of the first row.</summary>
    Public Shared Function Db(sql As String, ParamArray values() As Object) As Object
        Using cn As New SQLiteConnection("Data Source=" & IO.Path.Combine(ProgramFolder, "PM.db3") & ";Password=YOUR_DB_PASSWORD")
            cn.Open()
            Using cmd As New SQLiteCommand(sql, cn)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        SyncLock pending
            closing = True
        End SyncLock
        runner.Join(TimeSpan.FromSeconds(60))
    End Sub

End Class
