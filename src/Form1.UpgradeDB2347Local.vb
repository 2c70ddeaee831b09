' Upgrades the local SQLite database file to schema level 2.347 and moves the old button layout
' into new tables. One method opens a single connection and runs a fixed sequence of create,
' rename, copy and drop commands. Each command has its own Try, so a failing step does not stop
' the steps after it. It then stamps the new version in Setup, writes each named button from
' Setup3 into QuickButtons and, if any were counted, flattens MainSubMenuButtons into
' QuickSubMenuButtons. A shared counter numbers ButtonOrder, firstPass links the two copy passes,
' and the connection is closed before RefreshSubMenuButtons is called.
Imports cipeinet
Imports SIM
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Management
Imports System.Printing
Imports System.Web.Mail
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Expects Setup3 (columns Menu, Page, Bp1 to Bp7, Button1 to Button7) and MainSubMenuButtons
    ''' (IdentityColumn, button1 to button8) to exist, because, unlike the schema steps, the two
    ''' reads below are not inside Try and any error there passes to the caller.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2347Local()
        ' Bp1 to Bp7 hold the picture of the matching Button1 to Button7 slot of the Setup3 row
        ' being read.
        Dim Bp1, Bp2, Bp3, Bp4, Bp5, Bp6, Bp7 As String
        Dim Button1, Button2, Button3, Button4, Button5, Button6, Button7 As String
        ' Becomes True when any Setup3 row has Menu exactly "Sub Menu 1" and stays True; the
        ' second copy pass reads it and clears it after one use.
        Dim firstPass As Boolean
        Dim sqliteconnect As New SQLite.SQLiteConnection("Data Source=" & Application.StartupPath & "\pm.db3;Password=YOUR_DB_PASSWORD")
        Dim readersq As SQLite.SQLiteDataReader
        Dim MenuName As String
        ' Holds the last ButtonOrder handed out. It runs across every Setup3 row, its value after
        ' that pass decides whether the second pass runs, and it is then reset for
        ' QuickSubMenuButtons.
        Dim counter As Integer = 0
        ' Set to True only after a row copy returns without throwing, so the DROP of the matching
        ' old table runs only when its rows were copied.
        Dim copied As Boolean

        ' IdentityColumn autoincrements, so each insert gets its own key even when name, menu and
        ' order repeat.
        Dim sqlquery8 As New SQLite.SQLiteCommand("CREATE TABLE QuickButtons (ButtonPicture text NOT NULL DEFAULT none, ButtonName text NOT NULL DEFAULT none, SubMenu text NOT NULL DEFAULT none, ButtonOrder integer NULL DEFAULT 0, IdentityColumn INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL)", sqliteconnect)
        Dim sqlquery9 As New SQLite.SQLiteCommand("CREATE TABLE QuickSubMenuButtons (ButtonName text NOT NULL DEFAULT none, ButtonOrder integer NULL DEFAULT 0, IdentityColumn INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL)", sqliteconnect)
        ' The key is the pair ItemID plus Serial, so one serial may appear under several items,
        ' but inserting the same pair twice fails.
        Dim sqlquery10 As New SQLite.SQLiteCommand("CREATE TABLE SerialNumbers (ItemID text NOT NULL DEFAULT 'none', Serial text NOT NULL DEFAULT 'none', PRIMARY KEY('ItemID','Serial'))", sqliteconnect)
        ' Inventory is rebuilt in four steps, rename, create, copy, drop, to add TrackSerial. They
        ' must run in this order: the rename frees the name for the new table, and the copy reads
        ' from the renamed one.
        Dim sqlquery11 As New SQLite.SQLiteCommand("ALTER TABLE Inventory RENAME TO InventoryOld", sqliteconnect)
        Dim sqlquery12 As New SQLite.SQLiteCommand("CREATE TABLE Inventory (ItemID text NOT NULL DEFAULT 'none', ItemDescription text NOT NULL DEFAULT 'none', SupplyPrice real NOT NULL DEFAULT '0', DateSupplied datetime NOT NULL DEFAULT CURRENT_TIMESTAMP, Class text NOT NULL DEFAULT 'none', EstimatedShipping real NOT NULL DEFAULT '0', ItemPicture text NOT NULL DEFAULT 'none', GenLocShippingInf text NOT NULL DEFAULT 'none', ExactLoc text NOT NULL DEFAULT 'none', OnOrder logical NOT NULL DEFAULT '0', InvoicePath text NULL DEFAULT 'none', SupplierID text NULL DEFAULT 'none', Lsa logical NOT NULL DEFAULT '0', lsan real NOT NULL DEFAULT '0', markup real NOT NULL DEFAULT '0', comm real NOT NULL DEFAULT '0', Stock real NOT NULL DEFAULT '0', dtq logical NOT NULL DEFAULT 1, memberpackage logical NOT NULL DEFAULT '0', basedon text NOT NULL DEFAULT 'none', Expires text NOT NULL DEFAULT 'none', Weighed logical NOT NULL DEFAULT '0', MatrixItem logical NOT NULL DEFAULT '0', TrackSerial logical NOT NULL DEFAULT '0', PRIMARY KEY('ItemID'))", sqliteconnect)
        ' The column list leaves out TrackSerial, so every copied item gets its default of 0.
        Dim sqlquery13 As New SQLite.SQLiteCommand("INSERT INTO Inventory (ItemID, ItemDescription, SupplyPrice, DateSupplied, Class, EstimatedShipping, ItemPicture, GenLocShippingInf, ExactLoc, OnOrder, InvoicePath, SupplierID, Lsa, lsan, markup, comm, Stock, dtq, memberpackage, basedon, Expires, Weighed, MatrixItem) SELECT ItemID, ItemDescription, SupplyPrice, DateSupplied, Class, EstimatedShipping, ItemPicture, GenLocShippingInf, ExactLoc, OnOrder, InvoicePath, SupplierID, Lsa, lsan, markup, comm, Stock, dtq, memberpackage, basedon, Expires, Weighed, MatrixItem FROM InventoryOld", sqliteconnect)
        Dim sqlquery14 As New SQLite.SQLiteCommand("DROP TABLE InventoryOld", sqliteconnect)
        ' Cross is rebuilt the same way to add Serial under a key of InvoiceID plus LineID. One
        ' INSERT ... SELECT is a single statement, so a duplicate pair fails the whole copy and
        ' CrossOld is kept.
        Dim sqlquery15 As New SQLite.SQLiteCommand("ALTER TABLE Cross RENAME TO CrossOld", sqliteconnect)
        Dim sqlquery16 As New SQLite.SQLiteCommand("CREATE TABLE Cross (InvoiceID integer NOT NULL DEFAULT 0, LineID integer NOT NULL DEFAULT 0, ItemID text NOT NULL DEFAULT none, CustomerID integer NOT NULL DEFAULT 0, Supply real NOT NULL DEFAULT 0, Price real NOT NULL DEFAULT 0, Warranty real NOT NULL DEFAULT 0, Shipping real NOT NULL DEFAULT 0, SpecialOrder text NOT NULL DEFAULT none, Qty real NOT NULL DEFAULT 0, Tax real NOT NULL DEFAULT 0, Tax2 real NOT NULL DEFAULT 0, Serial text NOT NULL DEFAULT none, PRIMARY KEY('InvoiceID','LineID'))", sqliteconnect)
        ' Serial is not in the column list, so copied lines take the column default.
        Dim sqlquery17 As New SQLite.SQLiteCommand("INSERT INTO Cross (invoiceid, LineID, ItemID, customerid, Supply, Price, Warranty, Shipping, SpecialOrder, Qty, Tax, Tax2) SELECT invoiceid, LineID, ItemID, customerid, Supply, Price, Warranty, Shipping, SpecialOrder, Qty, Tax, Tax2 FROM CrossOld", sqliteconnect)
        Dim sqlquery18 As New SQLite.SQLiteCommand("DROP TABLE CrossOld", sqliteconnect)
        ' SalesGrid is dropped and recreated without a copy step, so rows it held before the
        ' upgrade are not carried over.
        Dim sqlquery19 As New SQLite.SQLiteCommand("DROP TABLE SalesGrid", sqliteconnect)
        Dim sqlquery20 As New SQLite.SQLiteCommand("CREATE TABLE SalesGrid (ItemNo integer primary key NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0', MatrixVariations text NOT NULL DEFAULT 'none', Serial text NOT NULL DEFAULT none)", sqliteconnect)
        ' SavedTickets is rebuilt to add Serial. It has no primary key, so repeated ItemNo values
        ' from the old table copy without conflict.
        Dim sqlquery21 As New SQLite.SQLiteCommand("ALTER TABLE SavedTickets RENAME TO SavedTicketsOld", sqliteconnect)
        Dim sqlquery22 As New SQLite.SQLiteCommand("CREATE TABLE SavedTickets (ItemNo integer NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0', Designation text NULL DEFAULT 'none', MatrixVariations text NOT NULL DEFAULT 'none', Serial text NOT NULL DEFAULT none)", sqliteconnect)
        Dim sqlquery23 As New SQLite.SQLiteCommand("INSERT INTO SavedTickets (ItemNo,Description,SpecialOrder,ItemID,Qty,price,warranty,shipping,tax,tax2,Supply,Designation,MatrixVariations) SELECT ItemNo,Description,SpecialOrder,ItemID,Qty,price,warranty,shipping,tax,tax2,Supply,Designation,MatrixVariations FROM SavedTicketsOld", sqliteconnect)
        Dim sqlquery24 As New SQLite.SQLiteCommand("DROP TABLE SavedTicketsOld", sqliteconnect)

        ' With no WHERE clause, every Setup row gets dbver "2.347" as text. It runs after the
        ' schema steps whatever their outcome.
        Dim sqlquery As New SQLite.SQLiteCommand("UPDATE Setup SET dbver = @dbver", sqliteconnect)
        sqlquery.Parameters.AddWithValue("@dbver", "2.347")

        ' This one connection serves every command and both readers until it is closed at the end.
        sqliteconnect.Open()

        ' Each step is wrapped on its own with an empty Catch. For example, if QuickButtons
        ' already exists, its CREATE throws, the error is dropped and the next step still runs.
        Try
            sqlquery8.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sqlquery9.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sqlquery10.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sqlquery11.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sqlquery12.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' copied is reset before each copy so a success from an earlier table cannot trigger the
        ' next DROP.
        Try
            copied = False
            sqlquery13.ExecuteNonQuery()
            copied = True
        Catch ex As Exception
        End Try

        Try
            ' When the copy threw, InventoryOld is left in place, so its rows stay in the file.
            If copied Then sqlquery14.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sqlquery15.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sqlquery16.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            copied = False
            sqlquery17.ExecuteNonQuery()
            copied = True
        Catch ex As Exception
        End Try

        Try
            ' The same guard keeps CrossOld when its copy failed.
            If copied Then sqlquery18.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sqlquery19.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sqlquery20.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sqlquery21.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sqlquery22.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            copied = False
            sqlquery23.ExecuteNonQuery()
            copied = True
        Catch ex As Exception
        End Try

        Try
            ' The same guard keeps SavedTicketsOld when its copy failed.
            If copied Then sqlquery24.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            sqlquery.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' Ordering by Menu then Page fixes the sequence in which ButtonOrder numbers are given
        ' out. Each row carries seven button slots.
        Dim sqlquery2 As New SQLite.SQLiteCommand("SELECT * FROM Setup3 ORDER BY Menu, Page", sqliteconnect)
        readersq = sqlquery2.ExecuteReader

        While readersq.Read
            Bp1 = readersq("Bp1").ToString
            Button1 = readersq("Button1").ToString
            MenuName = readersq("Menu").ToString
            Bp2 = readersq("Bp2").ToString
            Button2 = readersq("Button2").ToString
            Bp3 = readersq("Bp3").ToString
            Button3 = readersq("Button3").ToString
            Bp4 = readersq("Bp4").ToString
            Button4 = readersq("Button4").ToString
            Bp5 = readersq("Bp5").ToString
            Button5 = readersq("Button5").ToString
            Bp6 = readersq("Bp6").ToString
            Button6 = readersq("Button6").ToString
            Bp7 = readersq("Bp7").ToString
            Button7 = readersq("Button7").ToString

            ' Compared without Trim, so a Menu with extra spaces does not set firstPass, although
            ' the inserts below store the trimmed menu name.
            If MenuName = "Sub Menu 1" Then firstPass = True

            ' A slot is skipped while its trimmed name is still its own placeholder, here
            ' "Button1". Only named buttons are copied.
            If Not Trim(Button1) = "Button1" Then
                sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", sqliteconnect)
                sqlquery2.Parameters.AddWithValue("@ButtonPicture", Trim(Bp1))
                sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(Button1))
                sqlquery2.Parameters.AddWithValue("@SubMenu", Trim(MenuName))
                ' The order runs across all rows. If row one names only slots 1 and 3 and row two
                ' names slot 2, they get orders 1, 2 and 3.
                sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                Try
                    sqlquery2.ExecuteNonQuery()
                Catch ex As Exception
                End Try

                ' counter advances even when the insert threw, so a failed insert leaves a gap in
                ' ButtonOrder. The second pass still runs if only failed inserts were counted.
                counter += 1
            End If

            ' Slots 2 to 7 follow the same rule, each compared with its own placeholder "Button2"
            ' to "Button7".
            If Not Trim(Button2) = "Button2" Then
                sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", sqliteconnect)
                sqlquery2.Parameters.AddWithValue("@ButtonPicture", Trim(Bp2))
                sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(Button2))
                sqlquery2.Parameters.AddWithValue("@SubMenu", Trim(MenuName))
                sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                Try
                    sqlquery2.ExecuteNonQuery()
                Catch ex As Exception
                End Try

                counter += 1
            End If

            If Not Trim(Button3) = "Button3" Then
                sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", sqliteconnect)
                sqlquery2.Parameters.AddWithValue("@ButtonPicture", Trim(Bp3))
                sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(Button3))
                sqlquery2.Parameters.AddWithValue("@SubMenu", Trim(MenuName))
                sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                Try
                    sqlquery2.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                counter += 1
            End If

            If Not Trim(Button4) = "Button4" Then
                sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", sqliteconnect)
                sqlquery2.Parameters.AddWithValue("@ButtonPicture", Trim(Bp4))
                sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(Button4))
                sqlquery2.Parameters.AddWithValue("@SubMenu", Trim(MenuName))
                sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                Try
                    sqlquery2.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                counter += 1
            End If

            If Not Trim(Button5) = "Button5" Then
                sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", sqliteconnect)
                sqlquery2.Parameters.AddWithValue("@ButtonPicture", Trim(Bp5))
                sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(Button5))
                sqlquery2.Parameters.AddWithValue("@SubMenu", Trim(MenuName))
                sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                Try
                    sqlquery2.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                counter += 1
            End If

            If Not Trim(Button6) = "Button6" Then
                sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", sqliteconnect)
                sqlquery2.Parameters.AddWithValue("@ButtonPicture", Trim(Bp6))
                sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(Button6))
                sqlquery2.Parameters.AddWithValue("@SubMenu", Trim(MenuName))
                sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                Try
                    sqlquery2.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                counter += 1
            End If

            ' The last slot, so each Setup3 row adds at most seven QuickButtons rows.
            If Not Trim(Button7) = "Button7" Then
                sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", sqliteconnect)
                sqlquery2.Parameters.AddWithValue("@ButtonPicture", Trim(Bp7))
                sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(Button7))
                sqlquery2.Parameters.AddWithValue("@SubMenu", Trim(MenuName))
                sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                Try
                    sqlquery2.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                counter += 1
            End If

        End While

        ' The reader is closed before the second reader is opened on the same connection.
        readersq.Close()

        ' The second pass runs only when the first pass counted at least one named button.
        If counter > 0 Then
            ' Rows are read in IdentityColumn order, and that order fixes the ButtonOrder numbers
            ' given to sub menu buttons.
            Dim sqlquery3 As New SQLite.SQLiteCommand("SELECT * FROM MainSubMenuButtons ORDER BY IdentityColumn", sqliteconnect)
            Dim readersq3 As SQLite.SQLiteDataReader = sqlquery3.ExecuteReader
            Dim qbutton1, qbutton2, qbutton3, qbutton4, qbutton5, qbutton6, qbutton7, qbutton8 As String
            ' The reset makes QuickSubMenuButtons orders start at 1, independent of the numbers
            ' used in QuickButtons.
            counter = 0
            While readersq3.Read
                qbutton1 = readersq3("button1").ToString
                qbutton2 = readersq3("button2").ToString
                qbutton3 = readersq3("button3").ToString
                qbutton4 = readersq3("button4").ToString
                qbutton5 = readersq3("button5").ToString
                qbutton6 = readersq3("button6").ToString
                qbutton7 = readersq3("button7").ToString
                ' Each MainSubMenuButtons row has eight slots, one more than a Setup3 row.
                qbutton8 = readersq3("button8").ToString

                ' Both branches insert qbutton1 with the next order number. Slot 1 holding
                ' "Sub Menu 1" is copied only once and only while firstPass is set, and this
                ' branch clears firstPass.
                If Trim(qbutton1) = "Sub Menu 1" And firstPass = True Then
                    firstPass = False
                    sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", sqliteconnect)
                    sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(qbutton1))
                    sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                    Try
                        sqlquery2.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    counter += 1
                ElseIf Not Trim(qbutton1) = "Sub Menu 1" Then
                    sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", sqliteconnect)
                    sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(qbutton1))
                    sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                    Try
                        sqlquery2.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    counter += 1
                End If

                ' Slots 2 to 8 are skipped only when they hold their own placeholder, "Sub Menu 2"
                ' to "Sub Menu 8". If slot 1 is "Sub Menu 1" with firstPass set, slot 2 is "Sub
                ' Menu 2" and slot 3 is "Drinks", the inserts are "Sub Menu 1" at 1 and "Drinks"
                ' at 2.
                If Not Trim(qbutton2) = "Sub Menu 2" Then
                    sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", sqliteconnect)
                    sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(qbutton2))
                    sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                    Try
                        ' As in the first pass, an insert error is dropped but counter still
                        ' advances, leaving a gap in ButtonOrder.
                        sqlquery2.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    counter += 1
                End If

                If Not Trim(qbutton3) = "Sub Menu 3" Then
                    sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", sqliteconnect)
                    sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(qbutton3))
                    sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                    Try
                        sqlquery2.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    counter += 1
                End If

                If Not Trim(qbutton4) = "Sub Menu 4" Then
                    sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", sqliteconnect)
                    sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(qbutton4))
                    sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                    Try
                        sqlquery2.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    counter += 1
                End If

                If Not Trim(qbutton5) = "Sub Menu 5" Then
                    sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", sqliteconnect)
                    sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(qbutton5))
                    sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                    Try
                        sqlquery2.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    counter += 1
                End If

                If Not Trim(qbutton6) = "Sub Menu 6" Then
                    sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", sqliteconnect)
                    sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(qbutton6))
                    sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                    Try
                        sqlquery2.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    counter += 1
                End If

                If Not Trim(qbutton7) = "Sub Menu 7" Then
                    sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", sqliteconnect)
                    sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(qbutton7))
                    sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                    Try
                        sqlquery2.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    counter += 1
                End If

                ' Last slot of the row, so each row adds at most eight QuickSubMenuButtons rows.
                If Not Trim(qbutton8) = "Sub Menu 8" Then
                    sqlquery2 = New SQLite.SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", sqliteconnect)
                    sqlquery2.Parameters.AddWithValue("@ButtonName", Trim(qbutton8))
                    sqlquery2.Parameters.AddWithValue("@ButtonOrder", counter + 1)
                    Try
                        sqlquery2.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    counter += 1
                End If

            End While

            ' Closing this reader here, inside the If, means it is only opened and closed when the
            ' second pass runs.
            readersq3.Close()

        End If

        ' Both readers are closed by now, and every change above has already been written through
        ' this connection.
        sqliteconnect.Close()

        ' Called only after the connection is closed, so it runs after every upgrade step and both
        ' copy passes.
        RefreshSubMenuButtons()
    End Sub


End Class
