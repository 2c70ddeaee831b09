Imports System.Data.SQLite

Partial Friend Class Form37
    Inherits System.Windows.Forms.Form

    Private Sub Form37_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call CenterForm(Me)
        MainSubMenu = ""
        RefreshEditor()
    End Sub

    ''' <summary>
    ''' Fills Button17 to Button24 from QuickSubMenuButtons and LblCom1 to LblCom7 from the
    ''' QuickButtons of MainSubMenu, read as Form1.RefreshSubMenuButtons and
    ''' Form1.RefreshQuickButtons read them: ButtonOrder then ButtonName, rows named "none"
    ''' skipped. Each slot's four arrows (up, down, rename, delete) are shown only with a name.
    ''' MainSubMenu stays the chosen sub-menu while it exists, else it becomes the first one.
    ''' </summary>
    Private Sub RefreshEditor()
        Dim SubMenuButtons() As Button = {Button17, Button18, Button19, Button20, Button21, Button22, Button23, Button24}
        ' Four per slot: Button17 has PictureBox31 to PictureBox34, Button18 has 35 to 38, ...
        Dim SubMenuTools() As PictureBox = {PictureBox31, PictureBox32, PictureBox33, PictureBox34, PictureBox35, PictureBox36, PictureBox37, PictureBox38, PictureBox39, PictureBox40, PictureBox41, PictureBox42, PictureBox43, PictureBox44, PictureBox45, PictureBox46, PictureBox47, PictureBox48, PictureBox49, PictureBox50, PictureBox51, PictureBox52, PictureBox53, PictureBox54, PictureBox55, PictureBox56, PictureBox57, PictureBox58, PictureBox59, PictureBox60, PictureBox61, PictureBox62}
        Dim QuickLabels() As Label = {LblCom1, LblCom2, LblCom3, LblCom4, LblCom5, LblCom6, LblCom7}
        ' Four per slot: LblCom1 has PictureBox3 to PictureBox6, LblCom2 has 7 to 10, ...
        Dim QuickTools() As PictureBox = {PictureBox3, PictureBox4, PictureBox5, PictureBox6, PictureBox7, PictureBox8, PictureBox9, PictureBox10, PictureBox11, PictureBox12, PictureBox13, PictureBox14, PictureBox15, PictureBox16, PictureBox17, PictureBox18, PictureBox19, PictureBox20, PictureBox21, PictureBox22, PictureBox23, PictureBox24, PictureBox25, PictureBox26, PictureBox27, PictureBox28, PictureBox29, PictureBox30}
        Dim Count As Short
        Dim i As Short
        Dim Found As Boolean

        OpenQuickSubMenuButtons()
        Dim sqlconn As New SQLiteConnection(SQLConnectionString)
        Dim sqlcom As New SQLiteCommand("SELECT * FROM " & TableString & " ORDER BY ButtonOrder,ButtonName", sqlconn)
        Dim sdr As SQLiteDataReader
        sqlconn.Open()
        sdr = sqlcom.ExecuteReader()
        Do While Count < 8 AndAlso sdr.Read()
            If Trim(LCase(sdr.Item("ButtonName").ToString)) <> "none" Then
                SubMenuButtons(Count).Text = Trim(sdr.Item("ButtonName").ToString)
                Count = Count + 1
            End If
        Loop
        sdr.Close()
        sqlconn.Close()

        For i = 0 To 7
            If i >= Count Then SubMenuButtons(i).Text = "none"
            SubMenuButtons(i).Visible = i < Count
            SubMenuTools(4 * i).Visible = i < Count
            SubMenuTools(4 * i + 1).Visible = i < Count
            SubMenuTools(4 * i + 2).Visible = i < Count
            SubMenuTools(4 * i + 3).Visible = i < Count
            If i < Count And SubMenuButtons(i).Text = MainSubMenu Then Found = True
        Next
        If Not Found Then
            If Count > 0 Then
                MainSubMenu = Button17.Text
            Else
                MainSubMenu = ""
            End If
        End If
        ' The chosen sub-menu is marked by its colour.
        For i = 0 To 7
            If SubMenuButtons(i).Visible And SubMenuButtons(i).Text = MainSubMenu Then
                SubMenuButtons(i).BackColor = Color.LightSteelBlue
            Else
                SubMenuButtons(i).BackColor = SystemColors.Control
                SubMenuButtons(i).UseVisualStyleBackColor = True
            End If
        Next

        Count = 0
        OpenQuickButtons()
        sqlconn = New SQLiteConnection(SQLConnectionString)
        sqlcom = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE SubMenu = @SubMenu ORDER BY ButtonOrder,ButtonName", sqlconn)
        sqlcom.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        sqlconn.Open()
        sdr = sqlcom.ExecuteReader()
        Do While Count < 7 AndAlso sdr.Read()
            If Trim(LCase(sdr.Item("ButtonName").ToString)) <> "none" Then
                QuickLabels(Count).Text = Trim(sdr.Item("ButtonName").ToString)
                Count = Count + 1
            End If
        Loop
        sdr.Close()
        sqlconn.Close()

        For i = 0 To 6
            If i >= Count Then QuickLabels(i).Text = ""
            QuickLabels(i).Visible = i < Count
            QuickTools(4 * i).Visible = i < Count
            QuickTools(4 * i + 1).Visible = i < Count
            QuickTools(4 * i + 2).Visible = i < Count
            QuickTools(4 * i + 3).Visible = i < Count
        Next

        ' Form1's refresh routines put the focus back on Form1, so this window is brought forward.
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Shows the buttons of the clicked sub-menu in LblCom1 to LblCom7.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click, Button18.Click, Button19.Click, Button20.Click, Button21.Click, Button22.Click, Button23.Click, Button24.Click
        MainSubMenu = CType(sender, Button).Text
        RefreshEditor()
    End Sub

End Class
