' Moves the last group of tables from the Access database PM229.mdb into the SQLite database
' PM.db3, with one method per table and each method calling the next when it finishes:
' cashbalance, mainsubmenubuttons, refunds, MerchantWare, PCCharge, then XCHARGE. Each copying
' method opens its own connections, reads the Access rows into a DataTable, writes them to SQLite
' with parameterized inserts, and adds to the shared counter k shown in Label11. cashbalance and
' mainsubmenubuttons clear the SQLite table first and leave Access as it is. refunds, MerchantWare
' and XCHARGE append inside a SQLite transaction and empty the Access table after the commit. An
' exception in any step skips that step's message and its call to the next, so the chain stops
' there, while XCHARGE ends a full run by calling the follow-up upgrade routines and restarting
' the application.
Imports system.io
Imports System.Math
Imports system.data.OleDb
Imports adodb
Imports DAO
Imports system.text
Imports System.Management
Imports System.Object
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Outlook = Microsoft.Office.Interop.Outlook
Partial Friend Class Form23
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies cashbalance rows, replacing whatever the SQLite table held before.
    ''' </summary>
    Private Sub cashbalance()
        Dim con As New Adodb.Connection 'access
        Dim cmm As New Adodb.Command 'access
        Dim rdrdata As New Adodb.Recordset 'access
        Dim cn As String 'access
        ' The SQLite file sits next to the executable, so it follows wherever the program is
        ' installed.
        Dim com As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath() & "\PM.db3;Password=YOUR_DB_PASSWORD") 'sqlite
        Dim six As SQLite.SQLiteCommand = New SQLite.SQLiteCommand("SELECT * FROM cashbalance", com) 'sqlite
        Dim msix As SQLite.SQLiteDataReader 'sqlite
        Try
        com.Open() 'sqlite
        msix = six.ExecuteReader 'sqlite
        ' The Access file is found through DefaultDir, so PM229.mdb has to be in C:\POS.
        cn = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=YOUR_DB_PASSWORD;" 'access
        con.Open(cn) 'access
        rdrdata = con.Execute("SELECT * FROM cashbalance") 'access
        Dim dt As New DataTable
        Using da As New OleDbDataAdapter
            ' This Fill overload takes an ADO recordset and copies its rows and column names into
            ' dt, so the loop below works on an in-memory copy and every row("...") name must
            ' match an Access column.
            da.Fill(dt, rdrdata)
        End Using
        ' Emptying the SQLite table first makes the result a replacement, not an append, and an
        ' empty Access table leaves an empty SQLite table.
        Dim six2 As SQLite.SQLiteCommand = New SQLite.SQLiteCommand("DELETE FROM cashbalance", com) 'sqlite
        six2.ExecuteNonQuery() 'sqlite
        ' There is no transaction here, so each insert stands alone and a failure part way keeps
        ' the rows inserted before it.
        For Each row As DataRow In dt.Rows
            'data inserted into SQLite database
            Using m As New SQLite.SQLiteCommand("INSERT INTO cashbalance (coin1,coin2,coin3,coin4,coin5,coin6,coin7,coin8,coin9,coin10,bill1,bill2,bill3,bill4,bill5,bill6,bill7,bill8,bill9,bill10) VALUES (@coin1, @coin2, @coin3, @coin4, @coin5, @coin6, @coin7, @coin8, @coin9, @coin10, @bill1, @bill2, @bill3, @bill4, @bill5, @bill6, @bill7, @bill8, @bill9, @bill10)", com)
                ' Null Access fields arrive as DBNull and go into SQLite as NULL.
                m.Parameters.AddWithValue("@coin1", row("coin1"))
                m.Parameters.AddWithValue("@coin2", row("coin2"))
                m.Parameters.AddWithValue("@coin3", row("coin3"))
                m.Parameters.AddWithValue("@coin4", row("coin4"))
                m.Parameters.AddWithValue("@coin5", row("coin5"))
                m.Parameters.AddWithValue("@coin6", row("coin6"))
                m.Parameters.AddWithValue("@coin7", row("coin7"))
                m.Parameters.AddWithValue("@coin8", row("coin8"))
                m.Parameters.AddWithValue("@coin9", row("coin9"))
                m.Parameters.AddWithValue("@coin10", row("coin10"))
                m.Parameters.AddWithValue("@bill1", row("bill1"))
                m.Parameters.AddWithValue("@bill2", row("bill2"))
                m.Parameters.AddWithValue("@bill3", row("bill3"))
                m.Parameters.AddWithValue("@bill4", row("bill4"))
                m.Parameters.AddWithValue("@bill5", row("bill5"))
                m.Parameters.AddWithValue("@bill6", row("bill6"))
                m.Parameters.AddWithValue("@bill7", row("bill7"))
                m.Parameters.AddWithValue("@bill8", row("bill8"))
                m.Parameters.AddWithValue("@bill9", row("bill9"))
                m.Parameters.AddWithValue("@bill10", row("bill10"))
                m.ExecuteNonQuery()
            End Using
            ' k is not reset in this method, so it carries on from earlier tables; for example, 40
            ' rows copied before plus 2 here shows 42.
            k = k + 1
        Next
        Label11.Text = "Status: " & k & " records copied..."
        Finally
            ' Finally runs on success or failure, but after a failure the exception still leaves
            ' the method, so the message and the call to mainsubmenubuttons below are skipped.
            If msix IsNot Nothing Then msix.Close()
            com.Close()
            ' Open may have failed, and closing an ADO connection that is not open raises an
            ' error, hence the state check.
            If con.State <> ObjectStateEnum.adStateClosed Then con.Close()
        End Try
        rdrdata = Nothing
        cmm = Nothing
        con = Nothing
        ' The modal box holds the chain until the user clicks OK.
        MsgBox("Table 15 of 20 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        mainsubmenubuttons()
    End Sub
    ''' <summary>
    ''' Copies mainsubmenubuttons the same way as cashbalance: clear SQLite, then insert each Access
    ''' row.
    ''' </summary>
    Private Sub mainsubmenubuttons()
        Dim con As New Adodb.Connection 'access
        Dim cmm As New Adodb.Command 'access
        Dim rdrdata As New Adodb.Recordset 'access
        Dim cn As String 'access
        Dim com As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath() & "\PM.db3;Password=YOUR_DB_PASSWORD") 'sqlite
        Dim six As SQLite.SQLiteCommand = New SQLite.SQLiteCommand("SELECT * FROM mainsubmenubuttons", com) 'sqlite
        Dim msix As SQLite.SQLiteDataReader 'sqlite
        Try
        com.Open() 'sqlite
        msix = six.ExecuteReader 'sqlite
        cn = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=YOUR_DB_PASSWORD;" 'access
        con.Open(cn) 'access
        rdrdata = con.Execute("SELECT * FROM mainsubmenubuttons") 'access
        Dim dt As New DataTable
        Using da As New OleDbDataAdapter
            da.Fill(dt, rdrdata)
        End Using
        ' Same replace-not-append rule as cashbalance.
        Dim six2 As SQLite.SQLiteCommand = New SQLite.SQLiteCommand("DELETE FROM mainsubmenubuttons", com) 'sqlite
        six2.ExecuteNonQuery() 'sqlite
        For Each row As DataRow In dt.Rows
            'data inserted into SQLite database
            Using m As New SQLite.SQLiteCommand("INSERT INTO mainsubmenubuttons (button1,button2,button3,button4,button5,button6,button7,button8) VALUES (@button1, @button2, @button3, @button4, @button5, @button6, @button7, @button8)", com)
                ' Column names must match both schemas exactly, button1 through button8.
                m.Parameters.AddWithValue("@button1", row("button1"))
                m.Parameters.AddWithValue("@button2", row("button2"))
                m.Parameters.AddWithValue("@button3", row("button3"))
                m.Parameters.AddWithValue("@button4", row("button4"))
                m.Parameters.AddWithValue("@button5", row("button5"))
                m.Parameters.AddWithValue("@button6", row("button6"))
                m.Parameters.AddWithValue("@button7", row("button7"))
                m.Parameters.AddWithValue("@button8", row("button8"))
                m.ExecuteNonQuery()
            End Using
            k = k + 1
        Next
        ' Shows the running total for the whole chain, not this table's count.
        Label11.Text = "Status: " & k & " records copied..."
        Finally
            If msix IsNot Nothing Then msix.Close()
            com.Close()
            If con.State <> ObjectStateEnum.adStateClosed Then con.Close()
        End Try
        rdrdata = Nothing
        cmm = Nothing
        con = Nothing
        MsgBox("Table 16 of 20 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        refunds()
    End Sub
    ''' <summary>
    ''' Moves Refunds rather than copying it: rows go into SQLite under a transaction and are then
    ''' deleted from Access.
    ''' </summary>
    Private Sub refunds()
        Dim con As New Adodb.Connection 'access
        Dim cmm As New Adodb.Command 'access
        Dim rdrdata As New Adodb.Recordset 'access
        Dim cn As String 'access
        Dim com As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath() & "\PM.db3;Password=YOUR_DB_PASSWORD") 'sqlite
        Dim six As SQLite.SQLiteCommand = New SQLite.SQLiteCommand("SELECT * FROM Refunds", com) 'sqlite
        Dim msix As SQLite.SQLiteDataReader 'sqlite
        ' Starting at Nothing lets the Finally tell whether BeginTransaction was reached.
        Dim tr As SQLite.SQLiteTransaction = Nothing 'sqlite
        Try
        com.Open() 'sqlite
        tr = com.BeginTransaction() 'sqlite
        msix = six.ExecuteReader 'sqlite
        cn = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=YOUR_DB_PASSWORD;" 'access
        con.Open(cn) 'access
        rdrdata = con.Execute("SELECT * FROM Refunds") 'access
        Dim dt As New DataTable
        Using da As New OleDbDataAdapter
            da.Fill(dt, rdrdata)
        End Using
        ' The SQLite table is not cleared, so these rows are added after any it already holds; for
        ' example, 3 rows there and 5 in Access gives 8 in SQLite and 0 in Access.
        For Each row As DataRow In dt.Rows
            'data inserted into SQLite database
            Using m As New SQLite.SQLiteCommand("INSERT INTO Refunds ([Date],Amount,invoiceid) VALUES (@Date, @Amount, @invoiceid)", com, tr)
                ' Passing tr to the command puts each insert inside the transaction, so none is
                ' kept unless Commit runs.
                m.Parameters.AddWithValue("@Date", row("Date"))
                m.Parameters.AddWithValue("@Amount", row("Amount"))
                m.Parameters.AddWithValue("@invoiceid", row("invoiceid"))
                m.ExecuteNonQuery()
            End Using
            k = k + 1
        Next
        Label11.Text = "Status: " & k & " records copied..."
        ' Commit comes before the Access delete, so Access rows are removed only once their copy
        ' is saved, and a failure earlier leaves Access untouched.
        tr.Commit() 'sqlite
        ' Once Access is emptied, running this step again adds nothing new.
        rdrdata = con.Execute("DELETE FROM Refunds") 'access
        Finally
            If msix IsNot Nothing Then msix.Close()
            ' Rolls back an uncommitted copy; Close alone leaves it open while six is undisposed.
            If tr IsNot Nothing Then tr.Dispose()
            com.Close()
            If con.State <> ObjectStateEnum.adStateClosed Then con.Close()
        End Try
        rdrdata = Nothing
        cmm = Nothing
        con = Nothing
        MsgBox("Table 17 of 20 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        MerchantWare()
    End Sub
    ''' <summary>
    ''' Moves MerchantWare the same way as Refunds: transaction, insert, commit, then delete from
    ''' Access.
    ''' </summary>
    Private Sub MerchantWare()
        Dim con As New Adodb.Connection 'access
        Dim cmm As New Adodb.Command 'access
        Dim rdrdata As New Adodb.Recordset 'access
        Dim cn As String 'access
        Dim com As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath() & "\PM.db3;Password=YOUR_DB_PASSWORD") 'sqlite
        Dim six As SQLite.SQLiteCommand = New SQLite.SQLiteCommand("SELECT * FROM MerchantWare", com) 'sqlite
        Dim msix As SQLite.SQLiteDataReader 'sqlite
        Dim tr As SQLite.SQLiteTransaction = Nothing 'sqlite
        Try
        com.Open() 'sqlite
        tr = com.BeginTransaction() 'sqlite
        msix = six.ExecuteReader 'sqlite
        cn = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=YOUR_DB_PASSWORD;" 'access
        con.Open(cn) 'access
        rdrdata = con.Execute("SELECT * FROM MerchantWare") 'access
        Dim dt As New DataTable
        Using da As New OleDbDataAdapter
            da.Fill(dt, rdrdata)
        End Using
        ' As with Refunds, existing SQLite rows stay and these are appended after them.
        For Each row As DataRow In dt.Rows
            'data inserted into SQLite database
            Using m As New SQLite.SQLiteCommand("INSERT INTO MerchantWare (accountname,SiteID,Key1,ForcedDuplicates) VALUES (@accountname, @SiteID, @Key1, @ForcedDuplicates)", com)
                m.Parameters.AddWithValue("@accountname", row("accountname"))
                m.Parameters.AddWithValue("@SiteID", row("SiteID"))
                m.Parameters.AddWithValue("@Key1", row("Key")) 'this is not a typo or error, this is intentional, due to the fact that Key was a reserved word
                m.Parameters.AddWithValue("@ForcedDuplicates", row("ForcedDuplicates"))
                m.ExecuteNonQuery()
            End Using
            k = k + 1
        Next
        Label11.Text = "Status: " & k & " records copied..."
        ' Same commit-then-delete order as refunds.
        tr.Commit() 'sqlite
        rdrdata = con.Execute("DELETE FROM MerchantWare") 'access
        Finally
            If msix IsNot Nothing Then msix.Close()
            If tr IsNot Nothing Then tr.Dispose()
            com.Close()
            If con.State <> ObjectStateEnum.adStateClosed Then con.Close()
        End Try
        rdrdata = Nothing
        cmm = Nothing
        con = Nothing
        MsgBox("Table 18 of 20 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        PCCharge()
    End Sub
    ''' <summary>
    ''' Copies nothing; it only keeps the numbered messages in sequence and passes on to XCHARGE.
    ''' </summary>
    Private Sub PCCharge()
        'nothing to do here...this table is not used at all
        MsgBox("Table 19 of 20 was copied succesfully, moving on to the next table now.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        XCHARGE()
    End Sub
    ''' <summary>
    ''' Last table step, moved like Refunds, followed by the closing steps of the whole upgrade.
    ''' </summary>
    Private Sub XCHARGE()
        Dim con As New Adodb.Connection 'access
        Dim cmm As New Adodb.Command 'access
        Dim rdrdata As New Adodb.Recordset 'access
        Dim cn As String 'access
        Dim com As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath() & "\PM.db3;Password=YOUR_DB_PASSWORD") 'sqlite
        Dim six As SQLite.SQLiteCommand = New SQLite.SQLiteCommand("SELECT * FROM XCHARGE", com) 'sqlite
        Dim msix As SQLite.SQLiteDataReader 'sqlite
        Dim tr As SQLite.SQLiteTransaction = Nothing 'sqlite
        Try
        com.Open() 'sqlite
        tr = com.BeginTransaction() 'sqlite
        msix = six.ExecuteReader 'sqlite
        cn = "Driver={Microsoft Access Driver (*.mdb)};Dbq=PM229.mdb;DefaultDir=C:\POS;Uid=Admin;Pwd=YOUR_DB_PASSWORD;" 'access
        con.Open(cn) 'access
        rdrdata = con.Execute("SELECT * FROM XCHARGE") 'access
        Dim dt As New DataTable
        Using da As New OleDbDataAdapter
            da.Fill(dt, rdrdata)
        End Using
        For Each row As DataRow In dt.Rows
            'data inserted into SQLite database
            Using m As New SQLite.SQLiteCommand("INSERT INTO XCHARGE (UserID,[password],MerchantID,xcpath) VALUES (@UserID, @password, @MerchantID, @xcpath)", com)
                m.Parameters.AddWithValue("@UserID", row("UserID"))
                ' Values are copied as stored, with no change to the password field on the way.
                m.Parameters.AddWithValue("@password", row("password"))
                m.Parameters.AddWithValue("@MerchantID", row("MerchantID"))
                m.Parameters.AddWithValue("@xcpath", row("xcpath"))
                m.ExecuteNonQuery()
            End Using
            k = k + 1
        Next
        Label11.Text = "Status: " & k & " records copied..."
        tr.Commit() 'sqlite
        ' The Access XCHARGE table is emptied only after the commit above.
        rdrdata = con.Execute("DELETE FROM XCHARGE") 'access
        Finally
            If msix IsNot Nothing Then msix.Close()
            If tr IsNot Nothing Then tr.Dispose()
            com.Close()
            If con.State <> ObjectStateEnum.adStateClosed Then con.Close()
        End Try
        rdrdata = Nothing
        cmm = Nothing
        con = Nothing
        ' These run only if the copy above finished without an exception.
        UpgradeToNewButtons()
        UpgradeSupplyPricesInCrossTable()
        ' Restores the normal cursor before the final message.
        Me.Cursor = Cursors.Default
        MsgBox("Upgrade completed successfully!" & vbLf & "The software will restart now, in order for these changes to take effect.", MsgBoxStyle.OkOnly, "Information")
        ' Runs Form1's Button5 handler directly, with no sender, before restarting.
        Form1.Button5_Click(Nothing, New EventArgs())
        ' Application.Restart closes the running instance and starts a new one, so the upgraded
        ' data is loaded fresh.
        Application.Restart()
    End Sub
End Class
