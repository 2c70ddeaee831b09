' Migrates an older button layout into newer tables and fills missing supply prices.
' UpgradeToNewButtons reads Setup3 rows, each with seven picture/name slots, and copies real
' buttons into QuickButtons. If any were copied, it copies sub-menu names from MainSubMenuButtons
' into QuickSubMenuButtons. It then renumbers ButtonOrder in the table named by TableString and
' refreshes Form1. UpgradeSupplyPricesInCrossTable copies Inventory supply prices into cross rows
' whose Supply is zero; both methods open their own connection to dbpath and ignore failed
' statements.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Class Form23
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs three passes over one connection, Cn1: quick buttons, then sub-menu buttons, then a
    ''' renumbering of ButtonOrder, followed by a UI refresh once the connection is closed.
    ''' </summary>
    Private Sub UpgradeToNewButtons()

        Dim Cn1 As New SQLite.SQLiteConnection("Data Source=" + dbpath + ";Password=YOUR_DB_PASSWORD")
        Dim Cnn2 As SQLite.SQLiteDataReader
        Dim Cmd1 As New SQLite.SQLiteCommand("SELECT * FROM Setup3", Cn1)
        ' The Menu, Page ordering fixes the order in which Counter numbers buttons: by menu, then
        ' page, then slot 1 to 7 within a row. For example, two rows with three real buttons each
        ' get ButtonOrder 1 to 6.
        Dim Cmd2 As New SQLite.SQLiteCommand("SELECT * FROM Setup3 ORDER BY Menu, Page", Cn1)
        Dim Bp1 As String
        Dim Bp2 As String
        Dim Bp3 As String
        Dim Bp4 As String
        Dim Bp5 As String
        Dim Bp6 As String
        Dim Bp7 As String

        Dim Button1 As String
        Dim Button2 As String
        Dim Button3 As String
        Dim Button4 As String
        Dim Button5 As String
        Dim Button6 As String
        Dim Button7 As String
        Dim CurrentMenu As String

        Dim isFirstSubMenu As Boolean  'this variable is used to track which sub menu is first so we can make sure not to delete that one

        ' Counter runs across all Setup3 rows rather than restarting per menu, and after the loop
        ' it also acts as the flag that decides whether the sub-menu pass runs at all.
        Dim Counter As Integer = 0
        Cn1.Open()
        Cnn2 = Cmd2.ExecuteReader

        While Cnn2.Read() = True
            Bp1 = Cnn2.Item("Bp1").ToString
            Button1 = Cnn2.Item("Button1").ToString
            CurrentMenu = Cnn2.Item("Menu").ToString
            Bp2 = Cnn2.Item("Bp2").ToString
            Button2 = Cnn2.Item("Button2").ToString
            Bp3 = Cnn2.Item("Bp3").ToString
            Button3 = Cnn2.Item("Button3").ToString
            Bp4 = Cnn2.Item("Bp4").ToString
            Button4 = Cnn2.Item("Button4").ToString
            Bp5 = Cnn2.Item("Bp5").ToString
            Button5 = Cnn2.Item("Button5").ToString
            Bp6 = Cnn2.Item("Bp6").ToString
            Button6 = Cnn2.Item("Button6").ToString
            Bp7 = Cnn2.Item("Bp7").ToString
            Button7 = Cnn2.Item("Button7").ToString

            ' isFirstSubMenu is only ever set to True in this loop, so it ends True if any Setup3
            ' row belongs to "Sub Menu 1", whatever order that row comes in.
            If CurrentMenu = "Sub Menu 1" Then
                isFirstSubMenu = True
            End If

            ' A slot whose trimmed name still equals its default label, such as "Button1" in slot
            ' 1, counts as empty and is skipped. A name like "Button2" in slot 1 is not the
            ' default for that slot, so it is copied.
            If Trim(Button1) <> "Button1" Then
                '1--------------------------------------
                Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", Cn1)
                Cmd1.Parameters.AddWithValue("@ButtonPicture", Trim(Bp1))
                Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Button1))
                Cmd1.Parameters.AddWithValue("@SubMenu", Trim(CurrentMenu))
                Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                ' Insert errors are swallowed, and Counter is still advanced afterwards, so a
                ' failed insert leaves a gap in the numbers; for example, 1, 2, 4 if the second
                ' insert fails.
                Try
                    Cmd1.ExecuteNonQuery()
                Catch Ex As Exception

                End Try
                Counter = Counter + 1
            End If

            If Trim(Button2) <> "Button2" Then
                '2--------------------------------------
                Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", Cn1)
                Cmd1.Parameters.AddWithValue("@ButtonPicture", Trim(Bp2))
                Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Button2))
                Cmd1.Parameters.AddWithValue("@SubMenu", Trim(CurrentMenu))
                Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                Try
                    Cmd1.ExecuteNonQuery()
                Catch Ex As Exception

                End Try
                Counter = Counter + 1
            End If
            If Trim(Button3) <> "Button3" Then
                '3--------------------------------------
                Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", Cn1)
                Cmd1.Parameters.AddWithValue("@ButtonPicture", Trim(Bp3))
                Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Button3))
                Cmd1.Parameters.AddWithValue("@SubMenu", Trim(CurrentMenu))
                Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                Try
                    Cmd1.ExecuteNonQuery()
                Catch Ex As Exception

                End Try
                Counter = Counter + 1
            End If
            If Trim(Button4) <> "Button4" Then
                '4--------------------------------------
                Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", Cn1)
                Cmd1.Parameters.AddWithValue("@ButtonPicture", Trim(Bp4))
                Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Button4))
                Cmd1.Parameters.AddWithValue("@SubMenu", Trim(CurrentMenu))
                Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                Try
                    Cmd1.ExecuteNonQuery()
                Catch Ex As Exception

                End Try
                Counter = Counter + 1
            End If
            If Trim(Button5) <> "Button5" Then
                '5--------------------------------------
                Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", Cn1)
                Cmd1.Parameters.AddWithValue("@ButtonPicture", Trim(Bp5))
                Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Button5))
                Cmd1.Parameters.AddWithValue("@SubMenu", Trim(CurrentMenu))
                Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                Try
                    Cmd1.ExecuteNonQuery()
                Catch Ex As Exception

                End Try
                Counter = Counter + 1
            End If
            If Trim(Button6) <> "Button6" Then
                '6--------------------------------------
                Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", Cn1)
                Cmd1.Parameters.AddWithValue("@ButtonPicture", Trim(Bp6))
                Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Button6))
                Cmd1.Parameters.AddWithValue("@SubMenu", Trim(CurrentMenu))
                Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                Try
                    Cmd1.ExecuteNonQuery()
                Catch Ex As Exception

                End Try
                Counter = Counter + 1
            End If
            ' Slot 7 is the last of the row; the next Setup3 row continues numbering from the
            ' current Counter.
            If Trim(Button7) <> "Button7" Then
                '7--------------------------------------
                Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", Cn1)
                Cmd1.Parameters.AddWithValue("@ButtonPicture", Trim(Bp7))
                Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Button7))
                Cmd1.Parameters.AddWithValue("@SubMenu", Trim(CurrentMenu))
                Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                Try
                    Cmd1.ExecuteNonQuery()
                Catch Ex As Exception

                End Try

                Counter = Counter + 1
            End If
        End While

        Cnn2.Close()

        '================================================================
        'NOW DO THE SUBMENU BUTTONS
        'need to check if there is anything to do
        If Counter > 0 Then


            ' Each MainSubMenuButtons row holds eight sub-menu name slots, read in IdentityColumn
            ' order so that numbering follows insertion order of those rows.
            Dim cmd3 As New SQLite.SQLiteCommand("SELECT * FROM MainSubMenuButtons ORDER BY IdentityColumn", Cn1)
            Dim Cnn3 As SQLite.SQLiteDataReader = cmd3.ExecuteReader()

            Dim Bu1 As String
            Dim Bu2 As String
            Dim Bu3 As String
            Dim Bu4 As String
            Dim Bu5 As String
            Dim Bu6 As String
            Dim Bu7 As String
            Dim Bu8 As String


            ' Counter restarts here, so sub-menu ButtonOrder values start at 1 independently of
            ' the quick-button numbering.
            Counter = 0
            Do While Cnn3.Read = True
                Bu1 = Cnn3.Item("button1").ToString
                Bu2 = Cnn3.Item("button2").ToString
                Bu3 = Cnn3.Item("button3").ToString
                Bu4 = Cnn3.Item("button4").ToString
                Bu5 = Cnn3.Item("button5").ToString
                Bu6 = Cnn3.Item("button6").ToString
                Bu7 = Cnn3.Item("button7").ToString
                Bu8 = Cnn3.Item("button8").ToString

                '1-------------------------------------------------
                If (Trim(Bu1) = "Sub Menu 1") And isFirstSubMenu Then
                    ' Slot 1 keeps the name "Sub Menu 1" only once, and only if some Setup3 row
                    ' used that menu. Clearing the flag makes later rows with "Sub Menu 1" in slot
                    ' 1 skip it. For example, two rows with "Sub Menu 1" in slot 1 produce a
                    ' single inserted entry.
                    isFirstSubMenu = False
                    Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", Cn1)
                    Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Bu1))
                    Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                    Try
                        Cmd1.ExecuteNonQuery()
                    Catch Ex As Exception

                    End Try

                    Counter = Counter + 1
                ElseIf Trim(Bu1) <> "Sub Menu 1" Then
                    Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", Cn1)
                    Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Bu1))
                    Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                    Try
                        Cmd1.ExecuteNonQuery()
                    Catch Ex As Exception

                    End Try

                    Counter = Counter + 1
                End If

                '2-------------------------------------------------
                If Trim(Bu2) <> "Sub Menu 2" Then
                    Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", Cn1)
                    Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Bu2))
                    Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                    Try
                        Cmd1.ExecuteNonQuery()
                    Catch Ex As Exception

                    End Try

                    Counter = Counter + 1
                End If
                '3-------------------------------------------------
                If Trim(Bu3) <> "Sub Menu 3" Then
                    Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", Cn1)
                    Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Bu3))
                    Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                    Try
                        Cmd1.ExecuteNonQuery()
                    Catch Ex As Exception

                    End Try

                    Counter = Counter + 1
                End If

                '4-------------------------------------------------
                If Trim(Bu4) <> "Sub Menu 4" Then
                    Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", Cn1)
                    Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Bu4))
                    Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                    Try
                        Cmd1.ExecuteNonQuery()
                    Catch Ex As Exception

                    End Try

                    Counter = Counter + 1
                End If

                '5-------------------------------------------------
                If Trim(Bu5) <> "Sub Menu 5" Then
                    Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", Cn1)
                    Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Bu5))
                    Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                    Try
                        Cmd1.ExecuteNonQuery()
                    Catch Ex As Exception

                    End Try

                    Counter = Counter + 1
                End If

                '6-------------------------------------------------
                If Trim(Bu6) <> "Sub Menu 6" Then
                    Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", Cn1)
                    Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Bu6))
                    Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                    Try
                        Cmd1.ExecuteNonQuery()
                    Catch Ex As Exception

                    End Try

                    Counter = Counter + 1
                End If

                '7-------------------------------------------------
                If Trim(Bu7) <> "Sub Menu 7" Then
                    Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", Cn1)
                    Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Bu7))
                    Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                    Try
                        Cmd1.ExecuteNonQuery()
                    Catch Ex As Exception

                    End Try

                    Counter = Counter + 1
                End If

                '8-------------------------------------------------
                If Trim(Bu8) <> "Sub Menu 8" Then
                    Cmd1 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", Cn1)
                    Cmd1.Parameters.AddWithValue("@ButtonName", Trim(Bu8))
                    Cmd1.Parameters.AddWithValue("@ButtonOrder", Counter + 1)
                    Try
                        Cmd1.ExecuteNonQuery()
                    Catch Ex As Exception

                    End Try

                    Counter = Counter + 1
                End If

            Loop
            Cnn3.Close()
        End If

        ' OpenQuickSubMenuButtons is called on every run, even when Counter was zero and the
        ' sub-menu pass was skipped; TableString is read only after this call.
        OpenQuickSubMenuButtons()

        'now re-order the records
        Dim reorder As New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " ORDER BY ButtonOrder, IdentityColumn", Cn1)

        Dim Cnn4 As SQLite.SQLiteDataReader = reorder.ExecuteReader
        Dim OrderNumber As Integer = 1
        Do While Cnn4.Read = True
            ' Each update targets the current reader row by IdentityColumn while the reader is
            ' still open on the same connection.
            Dim UpdateCmd As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET ButtonOrder = @ButtonOrder WHERE IdentityColumn = @IdentityColumn", Cn1)
            UpdateCmd.Parameters.AddWithValue("@ButtonOrder", OrderNumber)
            UpdateCmd.Parameters.AddWithValue("@IdentityColumn", Cnn4.Item("IdentityColumn"))
            ' Unlike the inserts, this update is not inside a Try block, so an exception here
            ' propagates to the caller.
            UpdateCmd.ExecuteNonQuery()

            OrderNumber += 1
        Loop
        Cnn4.Close()

        Cn1.Close()

        ' The refresh runs only after the connection is closed, so Form1 sees the renumbered rows.
        Form1.RefreshSubMenuButtons()

    End Sub

    ''' <summary>
    ''' Fills Supply in the cross table from Inventory.SupplyPrice, matched on ItemID, for rows
    ''' whose Supply is zero. For example, a row with Supply 0 whose item has SupplyPrice 2.5
    ''' becomes 2.5, while a row with Supply 1.2 is left alone.
    ''' </summary>
    Private Sub UpgradeSupplyPricesInCrossTable()
        Dim con As New SQLite.SQLiteConnection("Data Source=" + dbpath + ";Password=YOUR_DB_PASSWORD")
        ' cross is bracketed because it is an SQL keyword. The EXISTS test restricts the update to
        ' rows that have a matching Inventory item, so unmatched rows keep their zero instead of
        ' being set to NULL by an empty subquery.
        Dim cmd As New SQLite.SQLiteCommand("UPDATE [cross] SET Supply = (SELECT SupplyPrice FROM Inventory WHERE Inventory.ItemID = [cross].ItemID) WHERE EXISTS (SELECT SupplyPrice FROM Inventory WHERE Inventory.ItemID = [cross].ItemID) and Supply =0", con)
        con.Open()
        Try
            ' Any error from the update is swallowed, and the connection is closed either way.
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        con.Close()
    End Sub
End Class
