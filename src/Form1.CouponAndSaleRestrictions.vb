' Loads coupon and automated-sale restrictions from SQLite tables into shared arrays and flags,
' then tests them against today's date, weekday, clock time and the items rung up on the sales
' grid. Each Get method queries one table per restriction kind by a case-insensitive code or name.
' It appends one array entry per row and sets the matching Restrictions flag. The Check methods
' read an array only when its flag is True, and they set the Cleared flags to True but never back
' to False, so a Get call must come before its Check counterpart. Two button handlers show a press
' effect, then open a dialog or an external keyboard program.
Imports System.Windows.Forms.Form
Imports IDTech_Secure_SREDK_Example
Imports IDT_SREDKOPOS
Imports CardReaderAPI_DLL_Example
Imports System.io
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Printing
Imports PM.Form37
Imports System.IO.Ports
Imports SQL = System.Data.SQLite
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6


Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parallel to RungClass: entry K holds the RungItem index whose inventory row produced
    ''' RungClass(K). CheckRungClasses empties and refills both arrays together.
    ''' </summary>
    Private RungClassItem() As Short



    ''' <summary>
    ''' The coupon code is trimmed and upper-cased, then matched against upper(cpncode), so "save10
    ''' " finds a row stored as "SAVE10". If a table has no rows for the code, that table's array
    ''' and flag are left as they were.
    ''' </summary>
    Private Sub GetCouponRestrictions(ByRef cpnname As String)


        Dim icnt As Short
        icnt = 0



        ' Each query is built from TableString right after its matching Open call, so each Open
        ' call must stay directly before its own query.
        OpenCouponClass()


        Dim objcon As New SQL.SQLiteConnection(SQLConnectionString)
        Dim ObjectCommand As New SQL.SQLiteCommand("SELECT * FROM " & TableString & " WHERE upper(cpncode) = @cpncode", objcon)
        ObjectCommand.Parameters.AddWithValue("@cpncode", Trim(UCase(cpnname)))

        Dim objrs As SQL.SQLiteDataReader

        Try
        objcon.Open()
        objrs = ObjectCommand.ExecuteReader
        While objrs.Read = True

            ' Grows the array by one per row. Because icnt is reset to 0 before each table, the
            ' first row's ReDim Preserve ValidClass(0) trims any longer array left from an earlier
            ' coupon; with no rows, the old contents stay.
            ReDim Preserve ValidClass(icnt)


            ClassRestrictions = True
            ValidClass(icnt) = objrs.Item("Class")


            icnt = icnt + 1

        End While
        objrs.Close()
        objcon.Close()


        icnt = 0

        OpenCouponDate()


        objcon = New SQL.SQLiteConnection(SQLConnectionString)
        ObjectCommand = New SQL.SQLiteCommand("SELECT * FROM " & TableString & " WHERE upper(cpncode) = @cpncode", objcon)
        ObjectCommand.Parameters.AddWithValue("@cpncode", Trim(UCase(cpnname)))

        objcon.Open()
        objrs = ObjectCommand.ExecuteReader
        While objrs.Read = True


            ReDim Preserve ValidDate(icnt)


            DateRestrictions = True
            ValidDate(icnt) = objrs.Item("CpnDate")


            icnt = icnt + 1


        End While
        objrs.Close()
        objcon.Close()

        icnt = 0
        OpenCouponDay()
        objcon = New SQL.SQLiteConnection(SQLConnectionString)
        ObjectCommand = New SQL.SQLiteCommand("SELECT * FROM " & TableString & " WHERE upper(cpncode) = @cpncode", objcon)
        ObjectCommand.Parameters.AddWithValue("@cpncode", Trim(UCase(cpnname)))

        objcon.Open()
        objrs = ObjectCommand.ExecuteReader
        While objrs.Read = True


            ReDim Preserve ValidDay(icnt)


            DayRestrictions = True
            ValidDay(icnt) = objrs.Item("CpnDay")


            icnt = icnt + 1


        End While
        objrs.Close()
        objcon.Close()
        icnt = 0
        OpenCouponItem()
        objcon = New SQL.SQLiteConnection(SQLConnectionString)
        ObjectCommand = New SQL.SQLiteCommand("SELECT * FROM " & TableString & " WHERE upper(cpncode) = @cpncode", objcon)
        ObjectCommand.Parameters.AddWithValue("@cpncode", Trim(UCase(cpnname)))

        objcon.Open()
        objrs = ObjectCommand.ExecuteReader
        While objrs.Read = True


            ReDim Preserve ValidItem(icnt)


            ItemRestrictions = True
            ValidItem(icnt) = objrs.Item("Item")


            icnt = icnt + 1


        End While
        objrs.Close()
        objcon.Close()
        icnt = 0
        OpenCouponTime()
        objcon = New SQL.SQLiteConnection(SQLConnectionString)
        ObjectCommand = New SQL.SQLiteCommand("SELECT * FROM " & TableString & " WHERE upper(cpncode) = @cpncode", objcon)
        ObjectCommand.Parameters.AddWithValue("@cpncode", Trim(UCase(cpnname)))

        objcon.Open()

        Dim objrs8 As SQL.SQLiteDataReader
        objrs8 = ObjectCommand.ExecuteReader
        While objrs8.Read = True

            ReDim Preserve ValidTime(icnt)


            TimeRestrictions = True
            ValidTime(icnt) = objrs8.Item("cpntime")


            icnt = icnt + 1


        End While
        objrs8.Close()
        objcon.Close()
        Finally
            ' Closes whichever reader objrs and connection objcon were last assigned when the
            ' block exits, including after an exception.
            If objrs IsNot Nothing Then objrs.Close()
            objcon.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Call after GetCouponRestrictions. CheckRungClasses first rebuilds the rung items and their
    ''' classes, then each restriction kind whose flag is set is tested; a kind clears if any one of
    ''' its entries matches.
    ''' </summary>
    Private Sub CheckCouponRestrictions()

        CheckRungClasses()
        Dim dteNow As Date

        Dim dash As Char = "-"c
        Dim stringParts() As String
        Dim I As Short
        Dim K As Short
        Dim counter As Short

        counter = 0
        If ClassRestrictions = True Then
            '1st check Class Restrictions
            For I = 0 To UBound(ValidClass)
                ' K indexes RungClass, which gets one entry per inventory row found for each item,
                ' so RungClassItem maps each entry back to its RungItem index.
                For K = 0 To UBound(RungClass)

                    If UCase(Trim(ValidClass(I))) = UCase(Trim(RungClass(K))) Then
                        ClassRestrictionCleared = True

                        ' Class matches add to AffectedItem only when there are no item
                        ' restrictions, so at most one of the two sections feeds the shared
                        ' counter. AffectedItem is resized only on a match.
                        If ItemRestrictions = False Then
                            ReDim Preserve AffectedItem(counter)
                            ' The item index is a Short stored in a String array, so it is kept
                            ' as text, e.g. "2".
                            AffectedItem(counter) = RungClassItem(K)
                            counter = counter + 1

                        End If
                    End If

                Next K

            Next I

        End If
        If DateRestrictions = True Then
            For I = 0 To UBound(ValidDate)
                ' Each entry must be "start-end" with no dash inside either half. Only parts 0 and
                ' 1 are used, and an entry without a dash has no part 1, so the comparison below
                ' raises an error.
                stringParts = (Trim(ValidDate(I))).Split(dash)
                dteNow = Today
                ' The string halves are converted to Date for the comparison, and both bounds are
                ' inclusive, so an entry whose end is today still clears.
                If stringParts(0) <= dteNow And dteNow <= stringParts(1) Then
                    DateRestrictionCleared = True

                End If

            Next I

        End If
        If DayRestrictions = True Then
            For I = 0 To UBound(ValidDay)


                ' Compares the first three letters of the stored day with the current abbreviated
                ' day name, both upper-cased: "Tuesday" gives "TUE", which matches "Tue" on a
                ' Tuesday. Stored names must begin with the spelling the current culture uses for
                ' "ddd".
                If Microsoft.VisualBasic.Left(UCase(Trim(ValidDay(I))), 3) = UCase(Trim(VB6.Format(Now(), "ddd"))) Then
                    DayRestrictionCleared = True

                End If

            Next I

        End If
        If ItemRestrictions = True Then
            For I = 0 To UBound(ValidItem)
                For K = 0 To UBound(RungItem)

                    If UCase(Trim(ValidItem(I))) = UCase(Trim(RungItem(K))) Then
                        ItemRestrictionCleared = True


                        ReDim Preserve AffectedItem(counter)
                        ' K is the index into RungItem, so an item matched by two ValidItem
                        ' entries is added twice.
                        AffectedItem(counter) = K
                        counter = counter + 1


                    End If

                Next K

            Next I

        End If
        If TimeRestrictions = True Then

            For I = 0 To UBound(ValidTime)
                stringParts = (Trim(ValidTime(I))).Split(dash)
                ' TimeOfDay and a time-only string converted to Date share the same default date,
                ' so only clock times are compared: "9:00 AM-5:00 PM" clears at 2:30 PM. A range
                ' that crosses midnight, such as "10:00 PM-2:00 AM", never clears because its
                ' start is later than its end.
                If stringParts(0) <= TimeOfDay And TimeOfDay <= stringParts(1) Then
                    TimeRestrictionCleared = True

                End If

            Next I

        End If
    End Sub
    ''' <summary>
    ''' Rebuilds RungItem from the sales-grid query. For each item it appends one RungClass and
    ''' RungClassItem entry per matching inventory row, so an item with no inventory row adds no
    ''' class and an item with several rows adds several.
    ''' </summary>
    Private Sub CheckRungClasses()



        ' ReDim to -1 leaves zero-length arrays whose UBound is -1, so the For loops in
        ' CheckCouponRestrictions run zero times when nothing is rung up.
        ReDim RungItem(-1)
        ReDim RungClass(-1)
        ReDim RungClassItem(-1)
        ' The sales-grid query text comes from Module1.SqlCommandString, which is read right after
        ' OpenSalesGrid.
        OpenSalesGrid()


        Dim objcon As New SQL.SQLiteConnection(SQLConnectionString)
        Dim ObjectCommand As New SQL.SQLiteCommand(Module1.SqlCommandString, objcon)


        Dim icnt As Short
        icnt = 0


        Dim objrs As SQL.SQLiteDataReader

        objcon.Open()
        objrs = ObjectCommand.ExecuteReader
        While objrs.Read = True

            ReDim Preserve RungItem(icnt)

            RungItem(icnt) = objrs.Item("itemid")


            icnt = icnt + 1


        End While
        objrs.Close()
        objcon.Close()


        ' With no rung items, the inventory lookup is skipped and RungClass stays empty.
        If icnt > 0 Then
            icnt = 0
            Dim J As Short
            For J = 0 To UBound(RungItem)



                ' OpenInventory is called once per item, each time before the inventory query
                ' reads Module1.TableString.
                OpenInventory()


                objcon = New SQL.SQLiteConnection(SQLConnectionString)
                ObjectCommand = New SQL.SQLiteCommand("SELECT * FROM " & Module1.TableString & " WHERE upper(itemid) = @itemid", objcon)
                ObjectCommand.Parameters.AddWithValue("@itemid", UCase(Trim(RungItem(J))))

                Dim objrs5 As SQL.SQLiteDataReader

                objcon.Open()
                objrs5 = ObjectCommand.ExecuteReader
                ' icnt keeps counting across all items rather than restarting per item, and J
                ' records which item each entry came from. For example, item 0 with one row and
                ' item 1 with two rows give RungClass indices 0, 1, 2 and RungClassItem values 0,
                ' 1, 1.
                While objrs5.Read = True

                    ReDim Preserve RungClass(icnt)
                    ReDim Preserve RungClassItem(icnt)

                    RungClass(icnt) = objrs5.Item("Class")
                    RungClassItem(icnt) = J

                    icnt = icnt + 1


                End While
                objrs5.Close()
                objcon.Close()


            Next J
        End If

    End Sub

    ''' <summary>
    ''' Follows the pattern of GetCouponRestrictions for an automated sale. The date, day and time
    ''' tables are queried by the trimmed, upper-cased sale name against upper(SaleName), filling
    ''' SaleValidDate, SaleValidDay and SaleValidTime and setting their flags. Sales have no class
    ''' or item restrictions.
    ''' </summary>
    Private Sub GetSaleRestrictions(ByRef SaleName As String)


        Dim icnt As Short
        icnt = 0


        OpenAutomatedSalesDate()


        Dim objcon As New SQL.SQLiteConnection(SQLConnectionString)
        Dim ObjectCommand As New SQL.SQLiteCommand("SELECT * FROM " & TableString & " WHERE upper(SaleName) = @SaleName", objcon)
        ObjectCommand.Parameters.AddWithValue("@SaleName", Trim(UCase(SaleName)))


        Dim objrs5 As SQL.SQLiteDataReader

        objcon.Open()
        objrs5 = ObjectCommand.ExecuteReader
        While objrs5.Read = True

            ReDim Preserve SaleValidDate(icnt)


            SaleDateRestrictions = True
            SaleValidDate(icnt) = objrs5.Item("SaleDate")


            icnt = icnt + 1


        End While
        objrs5.Close()
        objcon.Close()

        icnt = 0
        OpenAutomatedSalesDay()



        objcon = New SQL.SQLiteConnection(SQLConnectionString)
        ObjectCommand = New SQL.SQLiteCommand("SELECT * FROM " & TableString & " WHERE upper(SaleName) = @SaleName", objcon)
        ObjectCommand.Parameters.AddWithValue("@SaleName", Trim(UCase(SaleName)))


        Dim objrs6 As SQL.SQLiteDataReader
        objcon.Open()
        objrs6 = ObjectCommand.ExecuteReader
        While objrs6.Read = True


            ReDim Preserve SaleValidDay(icnt)


            SaleDayRestrictions = True
            SaleValidDay(icnt) = objrs6.Item("SaleDay")


            icnt = icnt + 1


        End While
        objrs6.Close()
        objcon.Close()
        icnt = 0
        OpenAutomatedSalesTime()


        objcon = New SQL.SQLiteConnection(SQLConnectionString)
        ObjectCommand = New SQL.SQLiteCommand("SELECT * FROM " & TableString & " WHERE upper(SaleName) = @SaleName", objcon)
        ObjectCommand.Parameters.AddWithValue("@SaleName", Trim(UCase(SaleName)))


        Dim objrs7 As SQL.SQLiteDataReader
        objcon.Open()
        objrs7 = ObjectCommand.ExecuteReader
        While objrs7.Read = True

            ReDim Preserve SaleValidTime(icnt)


            SaleTimeRestrictions = True
            SaleValidTime(icnt) = objrs7.Item("SaleTime")


            icnt = icnt + 1


        End While
        objrs7.Close()
        objcon.Close()


    End Sub
    ''' <summary>
    ''' Applies the coupon date, day and time tests to the sale arrays, using the same "start-end"
    ''' format and inclusive bounds. Each checked kind's Cleared flag is set if any of its entries
    ''' covers the present moment.
    ''' </summary>
    Private Sub CheckSaleRestrictions()
        Dim dteNow As Date

        Dim dash As Char = "-"c
        Dim stringParts() As String
        Dim I As Short

        If SaleDateRestrictions = True Then
            For I = 0 To UBound(SaleValidDate)
                stringParts = (Trim(SaleValidDate(I))).Split(dash)
                dteNow = Today
                If stringParts(0) <= dteNow And dteNow <= stringParts(1) Then
                    SaleDateRestrictionCleared = True

                End If

            Next I

        End If
        If SaleDayRestrictions = True Then
            For I = 0 To UBound(SaleValidDay)


                If Microsoft.VisualBasic.Left(UCase(Trim(SaleValidDay(I))), 3) = UCase(Trim(VB6.Format(Now(), "ddd"))) Then
                    SaleDayRestrictionCleared = True

                End If

            Next I

        End If

        If SaleTimeRestrictions = True Then

            For I = 0 To UBound(SaleValidTime)
                stringParts = (Trim(SaleValidTime(I))).Split(dash)
                If stringParts(0) <= TimeOfDay And TimeOfDay <= stringParts(1) Then
                    SaleTimeRestrictionCleared = True

                End If

            Next I

        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Moving the button down one pixel, pausing and moving it back gives a visible press
        ' effect before the action runs.
        Button1.Top = Button1.Top + 1
        Pause(0.04)
        Button1.Top = Button1.Top - 1
        CloseAllFormsBut1()

        ' The pole display routines run unless PolePORT is "none", compared case-insensitively
        ' after trimming.
        If LCase(Trim(PolePORT)) <> "none" Then
            Pole_Clear_1()
            Pole_Clear_2()
            Pole_Center_1()
            Pole_Center_2()
        End If

        Form39.ShowDialog()

        ' ShowDialog blocks, so this line runs only after Form39 closes and shows EmpFN and EmpLN
        ' as they stand then. The trailing spaces pad the menu text.
        UserToolStripMenuItem.Text = Trim(EmpFN) & " " & Trim(EmpLN) & "                   "

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Button2.Top = Button2.Top + 1
        Pause(0.04)
        Button2.Top = Button2.Top - 1


        ' Starts KeyboardExecuter.exe from the application's own folder. Process.Start throws if
        ' that file is missing, and the handler does not wait for the program to exit.
        Process.Start(Application.StartupPath & "\KeyboardExecuter.exe")


    End Sub



End Class
