' Upgrades the program's SQLite database to schema version 2.347 and moves the quick-button layout
' into new tables. It creates QuickButtons, QuickSubMenuButtons and SerialNumbers, then rebuilds
' Inventory, Cross and SavedTickets by renaming each to an ...Old table, creating the new layout,
' copying the shared columns and dropping the old table only when the copy worked; SalesGrid is
' dropped and recreated empty. Each statement runs in its own Try block that discards the
' exception, so one failure never stops the later steps, and dbver in Setup is updated either way.
' Afterwards, customized slots in Setup3 become QuickButtons rows, and if at least one was copied,
' customized labels in MainSubMenuButtons become QuickSubMenuButtons rows. One connection is
' shared by every step and is closed before RefreshSubMenuButtons runs.
Imports cipeinet
Imports ADODB
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.Excel
Imports System.Xml.Serialization
Imports System.Data.SqlServerCe
Imports PM.DAO
Imports System.Data.SQLite
Imports Newtonsoft
Imports System.Management

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds every command up front on one connection, opens it once, and runs the steps in a
    ''' fixed order. A table is renamed before its replacement is created, because the new table
    ''' reuses the old name. It is copied before the old one is dropped. No explicit transaction is
    ''' used, so each statement commits on its own and a failure part way leaves the earlier steps
    ''' in place.
    ''' </summary>
    Private Sub ExecuteUpgradeDB2347()
        ' The database file comes from the dbpath field. The same connection carries every command
        ' below, including the parameterized inserts made while reading Setup3 and
        ' MainSubMenuButtons.
        Dim conn As New SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")

        ' New table that receives one row per customized Setup3 slot. IdentityColumn is an
        ' autoincrement key, so ButtonOrder, not insertion order, carries the intended sequence.
        Dim Qbut As New SQLiteCommand("CREATE TABLE QuickButtons (ButtonPicture text NOT NULL DEFAULT none, ButtonName text NOT NULL DEFAULT none, SubMenu text NOT NULL DEFAULT none, ButtonOrder integer NULL DEFAULT 0, IdentityColumn INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL)", conn)
        ' New table that receives the customized sub-menu labels from MainSubMenuButtons, numbered
        ' through ButtonOrder.
        Dim smbcreate As New SQLiteCommand("CREATE TABLE QuickSubMenuButtons (ButtonName text NOT NULL DEFAULT none, ButtonOrder integer NULL DEFAULT 0, IdentityColumn INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL)", conn)
        Dim grab As SQLiteDataReader
        Dim grabbed As SQLiteCommand


        ' The composite key on (ItemID, Serial) allows many serials per item, but the same serial
        ' can appear only once for a given item.
        Dim serialcreate As New SQLiteCommand("CREATE TABLE SerialNumbers (ItemID text NOT NULL DEFAULT 'none', Serial text NOT NULL DEFAULT 'none', PRIMARY KEY('ItemID','Serial'))", conn)
        ' Moving the current table aside frees the name Inventory for the new layout. If this
        ' fails because Inventory is absent, the later steps that depend on it fail too, and their
        ' exceptions are discarded.
        Dim inventoryrename As New SQLiteCommand("ALTER TABLE Inventory RENAME TO InventoryOld", conn)
        ' The new layout adds a TrackSerial column; ItemID stays the primary key.
        Dim invenctoryncreate As New SQLiteCommand("CREATE TABLE Inventory (ItemID text NOT NULL DEFAULT 'none', ItemDescription text NOT NULL DEFAULT 'none', SupplyPrice real NOT NULL DEFAULT '0', DateSupplied datetime NOT NULL DEFAULT CURRENT_TIMESTAMP, Class text NOT NULL DEFAULT 'none', EstimatedShipping real NOT NULL DEFAULT '0', ItemPicture text NOT NULL DEFAULT 'none', GenLocShippingInf text NOT NULL DEFAULT 'none', ExactLoc text NOT NULL DEFAULT 'none', OnOrder logical NOT NULL DEFAULT '0', InvoicePath text NULL DEFAULT 'none', SupplierID text NULL DEFAULT 'none', Lsa logical NOT NULL DEFAULT '0', lsan real NOT NULL DEFAULT '0', markup real NOT NULL DEFAULT '0', comm real NOT NULL DEFAULT '0', Stock real NOT NULL DEFAULT '0', dtq logical NOT NULL DEFAULT 1, memberpackage logical NOT NULL DEFAULT '0', basedon text NOT NULL DEFAULT 'none', Expires text NOT NULL DEFAULT 'none', Weighed logical NOT NULL DEFAULT '0', MatrixItem logical NOT NULL DEFAULT '0', TrackSerial logical NOT NULL DEFAULT '0', PRIMARY KEY('ItemID'))", conn)
        ' TrackSerial is left out of both column lists, so every copied item gets its declared
        ' default of 0. If InventoryOld holds two rows with the same ItemID, the whole INSERT
        ' fails on the primary key, invcopied stays False, and InventoryOld is kept.
        Dim INVENTORYTRANSFER As New SQLiteCommand("INSERT INTO Inventory (ItemID, ItemDescription, SupplyPrice, DateSupplied, Class, EstimatedShipping, ItemPicture, GenLocShippingInf, ExactLoc, OnOrder, InvoicePath, SupplierID, Lsa, lsan, markup, comm, Stock, dtq, memberpackage, basedon, Expires, Weighed, MatrixItem) SELECT ItemID, ItemDescription, SupplyPrice, DateSupplied, Class, EstimatedShipping, ItemPicture, GenLocShippingInf, ExactLoc, OnOrder, InvoicePath, SupplierID, Lsa, lsan, markup, comm, Stock, dtq, memberpackage, basedon, Expires, Weighed, MatrixItem FROM InventoryOld", conn)
        ' This drop runs only if the copy above succeeded.
        Dim inventorydrop As New SQLiteCommand("DROP TABLE InventoryOld", conn)

        ' Same rename, create, copy and drop sequence as Inventory, applied to Cross.
        Dim crossrename As New SQLiteCommand("ALTER TABLE Cross RENAME TO CrossOld", conn)
        Dim crosscreate As New SQLiteCommand("CREATE TABLE Cross (InvoiceID integer NOT NULL DEFAULT 0, LineID integer NOT NULL DEFAULT 0, ItemID text NOT NULL DEFAULT none, CustomerID integer NOT NULL DEFAULT 0, Supply real NOT NULL DEFAULT 0, Price real NOT NULL DEFAULT 0, Warranty real NOT NULL DEFAULT 0, Shipping real NOT NULL DEFAULT 0, SpecialOrder text NOT NULL DEFAULT none, Qty real NOT NULL DEFAULT 0, Tax real NOT NULL DEFAULT 0, Tax2 real NOT NULL DEFAULT 0, Serial text NOT NULL DEFAULT none, PRIMARY KEY('InvoiceID','LineID'))", conn)
        ' The new Serial column is not listed, so copied rows take its declared default. Duplicate
        ' (InvoiceID, LineID) pairs in CrossOld make the copy fail, which leaves crosscopied False
        ' and keeps CrossOld.
        Dim crosstransfer As New SQLiteCommand("INSERT INTO Cross (invoiceid, LineID, ItemID, customerid, Supply, Price, Warranty, Shipping, SpecialOrder, Qty, Tax, Tax2) SELECT invoiceid, LineID, ItemID, customerid, Supply, Price, Warranty, Shipping, SpecialOrder, Qty, Tax, Tax2 FROM CrossOld", conn)
        Dim crossdrop As New SQLiteCommand("DROP TABLE CrossOld", conn)

        ' SalesGrid is dropped rather than renamed, so none of its rows are carried into the new
        ' table. ItemNo is declared INTEGER PRIMARY KEY, which SQLite treats as the rowid.
        Dim salesdrop As New SQLiteCommand("DROP TABLE SalesGrid", conn)
        Dim salescreate As New SQLiteCommand("CREATE TABLE SalesGrid (ItemNo integer primary key NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0', MatrixVariations text NOT NULL DEFAULT 'none', Serial text NOT NULL DEFAULT none)", conn)

        ' SavedTickets follows the rename, create, copy and drop sequence. The new table has no
        ' primary key, so duplicate ItemNo values copy without error.
        Dim savenamed As New SQLiteCommand("ALTER TABLE SavedTickets RENAME TO SavedTicketsOld", conn)
        Dim savioc As New SQLiteCommand("CREATE TABLE SavedTickets (ItemNo integer NOT NULL DEFAULT '0', Description text NULL DEFAULT 'none', SpecialOrder text NULL DEFAULT 'none', ItemID text NULL DEFAULT 'none', Qty real NOT NULL DEFAULT '0', price real NOT NULL DEFAULT '0', warranty real NOT NULL DEFAULT '0', shipping real NOT NULL DEFAULT '0', tax real NOT NULL DEFAULT '0', tax2 real NOT NULL DEFAULT '0', Supply real NOT NULL DEFAULT '0', Designation text NULL DEFAULT 'none', MatrixVariations text NOT NULL DEFAULT 'none', Serial text NOT NULL DEFAULT none)", conn)


        ' Serial is the only new column left out, so it receives its declared default in each
        ' copied row.
        Dim savioctransfer As New SQLiteCommand("INSERT INTO SavedTickets (ItemNo,Description,SpecialOrder,ItemID,Qty,price,warranty,shipping,tax,tax2,Supply,Designation,MatrixVariations) SELECT ItemNo,Description,SpecialOrder,ItemID,Qty,price,warranty,shipping,tax,tax2,Supply,Designation,MatrixVariations FROM SavedTicketsOld", conn)
        Dim savioctransferdrop As New SQLiteCommand("DROP TABLE SavedTicketsOld", conn)


        ' The version string is written to dbver in every Setup row whether or not the steps above
        ' succeeded.
        Dim updver As New SQLiteCommand("UPDATE Setup SET dbver = @dbver", conn)
        updver.Parameters.AddWithValue("@dbver", "2.347")
        ' Opened only after all commands exist; the commands are bound to the connection but need
        ' it open only when they execute.
        conn.Open()
        ' Each flag becomes True only if its copy statement returned without throwing. The
        ' matching drop checks the flag, so a failed copy never deletes the source table.
        Dim invcopied, crosscopied, savcopied As Boolean
        ' Each step has its own Try block, so an exception, such as CREATE TABLE on a table that
        ' already exists, is discarded and the next step still runs.
        Try
            Qbut.ExecuteNonQuery()
        Catch ew As Exception
        End Try

        Try
            smbcreate.ExecuteNonQuery()
        Catch ew As Exception

        End Try

        Try
            serialcreate.ExecuteNonQuery()
        Catch ew As Exception
        End Try
        Try
            inventoryrename.ExecuteNonQuery()
        Catch ew As Exception

        End Try
        Try
            invenctoryncreate.ExecuteNonQuery()
        Catch ew As Exception

        End Try
        Try
            INVENTORYTRANSFER.ExecuteNonQuery()
            invcopied = True
        Catch ew As Exception

        End Try
        Try
            If invcopied Then inventorydrop.ExecuteNonQuery()
        Catch ew As Exception

        End Try
        Try
            crossrename.ExecuteNonQuery()
        Catch ew As Exception

        End Try
        Try
            crosscreate.ExecuteNonQuery()
        Catch ew As Exception

        End Try
        Try
            crosstransfer.ExecuteNonQuery()
            crosscopied = True
        Catch ew As Exception

        End Try
        Try
            If crosscopied Then crossdrop.ExecuteNonQuery()
        Catch ew As Exception

        End Try
        Try
            salesdrop.ExecuteNonQuery()
        Catch ew As Exception

        End Try
        Try
            salescreate.ExecuteNonQuery()
        Catch ew As Exception

        End Try
        Try
            savenamed.ExecuteNonQuery()
        Catch ew As Exception

        End Try
        Try
            savioc.ExecuteNonQuery()
        Catch ew As Exception

        End Try
        Try
            savioctransfer.ExecuteNonQuery()
            savcopied = True
        Catch ew As Exception

        End Try
        Try
            If savcopied Then savioctransferdrop.ExecuteNonQuery()
        Catch ew As Exception

        End Try
        Try
            updver.ExecuteNonQuery()
        Catch ew As Exception

        End Try
        ' Rows are read in Menu, then Page order, so ButtonOrder values follow that order across
        ' every menu and page.
        grabbed = New SQLiteCommand("SELECT * FROM Setup3 ORDER BY Menu, Page", conn)
        grab = grabbed.ExecuteReader
        Dim qmb1 As String
        Dim qb1 As String
        Dim qbt1 As String
        Dim smn As String
        Dim qmb2 As String
        Dim qb2 As String
        Dim qbt2 As String
        Dim qmb3 As String
        Dim qb3 As String
        Dim qbt3 As String
        Dim qmb4 As String
        Dim qb4 As String
        Dim qbt4 As String
        Dim qmb5 As String
        Dim qb5 As String
        Dim qbt5 As String
        Dim qmb6 As String
        Dim qb6 As String
        Dim qbt6 As String
        Dim qmb7 As String
        Dim qb7 As String
        Dim qbt7 As String
        ' A running count of copied quick buttons across all Setup3 rows, so ButtonOrder keeps
        ' growing from row to row instead of restarting. It also serves as the test that decides
        ' whether the sub-menu phase runs.
        Dim ctr As Integer = 0
        ' Records whether any Setup3 row belongs to "Sub Menu 1". The sub-menu phase uses it to
        ' keep that default label when quick buttons were filed under it.
        Dim ihad1 As Boolean
        ' Each Setup3 row holds up to seven slots, with a picture in BpN and a name in ButtonN. A
        ' slot is copied only when its trimmed name differs from its placeholder text "ButtonN".
        Do While grab.Read
            qmb1 = grab.Item("Bp1").ToString
            qbt1 = grab.Item("Button1").ToString
            smn = grab.Item("Menu").ToString
            qmb2 = grab.Item("Bp2").ToString
            qb2 = grab.Item("Button2").ToString
            qmb3 = grab.Item("Bp3").ToString
            qb3 = grab.Item("Button3").ToString
            qmb4 = grab.Item("Bp4").ToString
            qb4 = grab.Item("Button4").ToString
            qmb5 = grab.Item("Bp5").ToString
            qb5 = grab.Item("Button5").ToString
            qmb6 = grab.Item("Bp6").ToString
            qb6 = grab.Item("Button6").ToString
            qmb7 = grab.Item("Bp7").ToString
            qb7 = grab.Item("Button7").ToString

            ' Matched on the untrimmed Menu value, while the SubMenu column below stores the
            ' trimmed value.
            If smn = "Sub Menu 1" Then ihad1 = True

            ' For example, if the first row has custom names in slots 1 and 3 and the next row has
            ' one in slot 2, they get ButtonOrder 1, 2 and 3.
            If Not Trim(qbt1) = "Button1" Then
                Qbut = New SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", conn)
                Qbut.Parameters.AddWithValue("@ButtonPicture", Trim(qmb1))
                Qbut.Parameters.AddWithValue("@ButtonName", Trim(qbt1))
                Qbut.Parameters.AddWithValue("@SubMenu", Trim(smn))
                ' ctr + 1 makes the order 1-based; the counter advances only after the insert
                ' attempt.
                Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                Try
                    Qbut.ExecuteNonQuery()
                Catch ew As Exception

                End Try
                ' The counter advances even when the insert throws, so a failed insert leaves a
                ' gap in the numbering instead of reusing the number.
                ctr = ctr + 1
            End If
            If Not Trim(qb2) = "Button2" Then
                Qbut = New SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", conn)
                Qbut.Parameters.AddWithValue("@ButtonPicture", Trim(qmb2))
                Qbut.Parameters.AddWithValue("@ButtonName", Trim(qb2))
                Qbut.Parameters.AddWithValue("@SubMenu", Trim(smn))
                Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                Try
                    Qbut.ExecuteNonQuery()
                Catch ew As Exception

                End Try
                ctr = ctr + 1
            End If
            If Not Trim(qb3) = "Button3" Then
                Qbut = New SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", conn)
                Qbut.Parameters.AddWithValue("@ButtonPicture", Trim(qmb3))
                Qbut.Parameters.AddWithValue("@ButtonName", Trim(qb3))
                Qbut.Parameters.AddWithValue("@SubMenu", Trim(smn))
                Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                Try
                    Qbut.ExecuteNonQuery()
                Catch ew As Exception

                End Try
                ctr = ctr + 1
            End If
            If Not Trim(qb4) = "Button4" Then
                Qbut = New SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", conn)
                Qbut.Parameters.AddWithValue("@ButtonPicture", Trim(qmb4))
                Qbut.Parameters.AddWithValue("@ButtonName", Trim(qb4))
                Qbut.Parameters.AddWithValue("@SubMenu", Trim(smn))
                Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                Try
                    Qbut.ExecuteNonQuery()
                Catch ew As Exception

                End Try
                ctr = ctr + 1
            End If
            If Not Trim(qb5) = "Button5" Then
                Qbut = New SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", conn)
                Qbut.Parameters.AddWithValue("@ButtonPicture", Trim(qmb5))
                Qbut.Parameters.AddWithValue("@ButtonName", Trim(qb5))
                Qbut.Parameters.AddWithValue("@SubMenu", Trim(smn))
                Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                Try
                    Qbut.ExecuteNonQuery()
                Catch ew As Exception

                End Try
                ctr = ctr + 1
            End If
            If Not Trim(qb6) = "Button6" Then
                Qbut = New SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", conn)
                Qbut.Parameters.AddWithValue("@ButtonPicture", Trim(qmb6))
                Qbut.Parameters.AddWithValue("@ButtonName", Trim(qb6))
                Qbut.Parameters.AddWithValue("@SubMenu", Trim(smn))
                Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                Try
                    Qbut.ExecuteNonQuery()
                Catch ew As Exception

                End Try
                ctr = ctr + 1
            End If
            If Not Trim(qb7) = "Button7" Then
                Qbut = New SQLiteCommand("INSERT INTO QuickButtons (ButtonPicture,ButtonName,SubMenu,ButtonOrder) VALUES (@ButtonPicture,@ButtonName,@SubMenu,@ButtonOrder)", conn)
                Qbut.Parameters.AddWithValue("@ButtonPicture", Trim(qmb7))
                Qbut.Parameters.AddWithValue("@ButtonName", Trim(qb7))
                Qbut.Parameters.AddWithValue("@SubMenu", Trim(smn))
                Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                Try
                    Qbut.ExecuteNonQuery()
                Catch ew As Exception

                End Try
                ctr = ctr + 1
            End If
        Loop
        grab.Close()
        ' The sub-menu labels are copied only when at least one quick button was copied from
        ' Setup3; otherwise QuickSubMenuButtons stays as created.
        If ctr > 0 Then

            ' Rows are read in IdentityColumn order, and each row has eight label slots, button1
            ' to button8.
            grabbed = New SQLiteCommand("SELECT * FROM MainSubMenuButtons ORDER BY IdentityColumn", conn)

            grab = grabbed.ExecuteReader
            Dim menubtn1 As String
            Dim menubtn2 As String
            Dim menubtn3 As String
            Dim menubtn4 As String
            Dim menubtn5 As String
            Dim menubtn6 As String
            Dim menubtn7 As String
            Dim menubtn8 As String
            ' Reset so sub-menu ButtonOrder starts again at 1, separate from the quick-button
            ' numbering.
            ctr = 0
            Do While grab.Read
                menubtn1 = grab.Item("button1").ToString
                menubtn2 = grab.Item("button2").ToString
                menubtn3 = grab.Item("button3").ToString
                menubtn4 = grab.Item("button4").ToString
                menubtn5 = grab.Item("button5").ToString
                menubtn6 = grab.Item("button6").ToString
                menubtn7 = grab.Item("button7").ToString
                menubtn8 = grab.Item("button8").ToString
                ' A default slot-1 label is copied only once, and only if Setup3 had a row in
                ' "Sub Menu 1". ihad1 is cleared the first time "Sub Menu 1" matches, so later
                ' default matches are skipped.
                If Trim(menubtn1) = "Sub Menu 1" And ihad1 Then
                    ihad1 = False
                    Qbut = New SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", conn)
                    Qbut.Parameters.AddWithValue("@ButtonName", Trim(menubtn1))
                    Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                    Try
                        Qbut.ExecuteNonQuery()
                    Catch ew As Exception

                    End Try
                    ctr = ctr + 1
                ElseIf Not Trim(menubtn1) = "Sub Menu 1" Then
                    Qbut = New SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", conn)
                    Qbut.Parameters.AddWithValue("@ButtonName", Trim(menubtn1))
                    Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                    Try
                        Qbut.ExecuteNonQuery()
                    Catch ew As Exception

                    End Try
                    ctr = ctr + 1
                End If
                ' Slots 2 to 8 are skipped only when the trimmed label equals its own default "Sub
                ' Menu N". A default label sitting in another slot, such as "Sub Menu 3" in slot
                ' 2, is still copied.
                If Not Trim(menubtn2) = "Sub Menu 2" Then
                    Qbut = New SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", conn)
                    Qbut.Parameters.AddWithValue("@ButtonName", Trim(menubtn2))
                    Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                    Try
                        Qbut.ExecuteNonQuery()
                    Catch ew As Exception

                    End Try
                    ctr = ctr + 1
                End If
                If Not Trim(menubtn3) = "Sub Menu 3" Then
                    Qbut = New SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", conn)
                    Qbut.Parameters.AddWithValue("@ButtonName", Trim(menubtn3))
                    Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                    Try
                        Qbut.ExecuteNonQuery()
                    Catch ew As Exception

                    End Try
                    ctr = ctr + 1
                End If
                If Not Trim(menubtn4) = "Sub Menu 4" Then
                    Qbut = New SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", conn)
                    Qbut.Parameters.AddWithValue("@ButtonName", Trim(menubtn4))
                    Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                    Try
                        Qbut.ExecuteNonQuery()
                    Catch ew As Exception

                    End Try
                    ctr = ctr + 1
                End If
                If Not Trim(menubtn5) = "Sub Menu 5" Then
                    Qbut = New SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", conn)
                    Qbut.Parameters.AddWithValue("@ButtonName", Trim(menubtn5))
                    Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                    Try
                        Qbut.ExecuteNonQuery()
                    Catch ew As Exception

                    End Try
                    ctr = ctr + 1
                End If
                If Not Trim(menubtn6) = "Sub Menu 6" Then
                    Qbut = New SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", conn)
                    Qbut.Parameters.AddWithValue("@ButtonName", Trim(menubtn6))
                    Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                    Try
                        Qbut.ExecuteNonQuery()
                    Catch ew As Exception

                    End Try
                    ctr = ctr + 1
                End If
                If Not Trim(menubtn7) = "Sub Menu 7" Then
                    Qbut = New SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", conn)
                    Qbut.Parameters.AddWithValue("@ButtonName", Trim(menubtn7))
                    Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                    Try
                        Qbut.ExecuteNonQuery()
                    Catch ew As Exception

                    End Try
                    ctr = ctr + 1
                End If
                If Not Trim(menubtn8) = "Sub Menu 8" Then
                    Qbut = New SQLiteCommand("INSERT INTO QuickSubMenuButtons (ButtonName,ButtonOrder) VALUES (@ButtonName,@ButtonOrder)", conn)
                    Qbut.Parameters.AddWithValue("@ButtonName", Trim(menubtn8))
                    Qbut.Parameters.AddWithValue("@ButtonOrder", ctr + 1)
                    Try
                        Qbut.ExecuteNonQuery()
                    Catch ew As Exception

                    End Try
                    ctr = ctr + 1
                End If
            Loop
            ' The reader is closed before the connection, since it holds the connection while
            ' open.
            grab.Close()
        End If
        ' Every insert above ran outside a transaction and is already committed when the
        ' connection closes.
        conn.Close()
        ' Runs only after the connection is closed, once QuickButtons and QuickSubMenuButtons have
        ' been filled by the two passes above.
        RefreshSubMenuButtons()
    End Sub

End Class
