Imports System.Drawing.Printing

''' <summary>TabPage2 (personal month), nurse registration, licence screen and FrmMsg.</summary>
Public Class SmallFormsTests

    ''' <summary>
    ''' Adds two wards and patient P1's 1 December record with A, B and C scores of 3, 2 and 1; the
    ''' later assertions show KangoData01 to 03 holding code,value pairs ended by "]" and
    ''' KangoData04 and 05 holding code-plus-note entries ended by "]_]". The 3 December record
    ''' carries ZainFlg "1" with blank scores, while the 30 November record and patient P2's record
    ''' must not show in P1's December view.
    ''' </summary>
    Private Shared Sub SeedPatient()
        AddWard("01", "東病棟", 1)
        AddWard("02", "西病棟", 2)
        Query(TRANS, "INSERT INTO T_NSDATA04 (Kanja_ID,Kensa_Ymd,ATen,BTen,CTen,ZainFlg,KangoData01,KangoData02,KangoData03,KangoData04,KangoData05,KangoData06) " &
              "VALUES ('P1','20261201','3','2','1','0','1001,1]1007,2]','2001,2]','3001,1]','1001メモ]_]1007]_]','2001寝返り不可]_]','')")
        AddDay("P1", "20261203", "", "", "", "1")
        AddDay("P1", "20261130", "1", "0", "0")
        AddDay("P2", "20261202", "2", "0", "0")
    End Sub

    ''' <summary>
    ''' First throws when no row has the code, so a missing item fails the test rather than
    ''' returning a row index.
    ''' </summary>
    Private Shared Function ItemRow(lv As ListView, strCode As String) As Integer
        Return lv.Items.Cast(Of ListViewItem)().First(Function(it) it.Text = strCode).Index
    End Function

    <Fact>
    Public Sub PersonalMonthShowsEachDaysScoresAndNotes()
        Dim f = OpenForm1(AddressOf SeedPatient)
        f.TabControl1.SelectedTab = f.TabPage2
        ' Any day of December 2026 selects the same month; the 15th only keeps the date inside it.
        f.DateTimePicker3.Value = #12/15/2026#
        f.TextBox27.Text = "P1"
        f.Button19.PerformClick()
        Dim lv = f.ListView5
        ' Day d is column d + 6; its note is in hidden column d + 37.
        Assert.Equal({"1", "2", "3"}, {lv.Columns(7).Text, lv.Columns(8).Text, lv.Columns(9).Text})
        ' Rows 0 to 2 hold the A, B and C totals, so day 1 (column 7) reads 3, 2, 1.
        Assert.Equal({"3", "2", "1"}, {Cell(lv, 0, 7), Cell(lv, 1, 7), Cell(lv, 2, 7)})
        ' ZainFlg "1" on the 3rd puts 外泊 in rows 0 to 2 of day 3 (column 9) in place of scores,
        ' while day 2 (column 8) stays empty.
        Assert.Equal({"", "外泊", "外泊", "外泊"}, {Cell(lv, 0, 8), Cell(lv, 0, 9), Cell(lv, 1, 9), Cell(lv, 2, 9)})
        Assert.Equal({"1", "メモ"}, {Cell(lv, ItemRow(lv, "1001"), 7), Cell(lv, ItemRow(lv, "1001"), 38)})
        Assert.Equal({"2", ""}, {Cell(lv, ItemRow(lv, "1007"), 7), Cell(lv, ItemRow(lv, "1007"), 38)})
        Assert.Equal({"2", "寝返り不可"}, {Cell(lv, ItemRow(lv, "2001"), 7), Cell(lv, ItemRow(lv, "2001"), 38)})
        ' 3002 has no entry in KangoData03, so its day 1 cell stays blank.
        Assert.Equal({"1", ""}, {Cell(lv, ItemRow(lv, "3001"), 7), Cell(lv, ItemRow(lv, "3002"), 7)})
        ' November's record and another patient's are left out.
        Assert.Equal({"", ""}, {Cell(lv, 0, 36), Cell(lv, 0, 8)})

        ' Button20 steps back one month: 30 November is day 30, column 30 + 6 = 36, scoring 1, and
        ' December's day 1 is cleared.
        f.Button20.PerformClick()
        Assert.Equal({"1", ""}, {Cell(lv, 0, 36), Cell(lv, 0, 7)})
        ' Button21 steps forward again, so December's values return and November's are cleared.
        f.Button21.PerformClick()
        Assert.Equal({"", "3"}, {Cell(lv, 0, 36), Cell(lv, 0, 7)})
        f.Button42.PerformClick()
        Assert.Equal(Today, f.DateTimePicker3.Value.Date)

        f.DateTimePicker3.Value = #12/15/2026#
        f.TextBox27.Text = ""
        f.Button19.PerformClick()
        ' Columns 7 to 68 cover the day columns 7 to 37 and the note columns 38 to 68, and all of
        ' them stay empty when no patient ID is given.
        Assert.True(lv.Items.Cast(Of ListViewItem)().All(Function(it) Enumerable.Range(7, 62).All(Function(c) it.SubItems(c).Text = "")))

        ' PreviewPrintController keeps the pages in memory instead of sending them to a printer,
        ' so the page count can be checked.
        Dim preview As New PreviewPrintController
        f.PrintDocument1.PrintController = preview
        f.Button22.PerformClick()
        Assert.Equal(1, preview.GetPreviewPageInfo().Length)
        f.Button23.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub NurseRegistrationOpensModallyAndRefreshesTheRecorderList()
        Dim f = OpenForm1(AddressOf SeedPatient)
        f.ComboBox1.Text = "[01]東病棟"
        ' Button15 shows FrmNurseReg modally, which blocks PerformClick. A timer ticking on the
        ' message loop fills in the dialog and closes it so that the call returns.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dlg = Application.OpenForms.OfType(Of FrmNurseReg)().FirstOrDefault()
                ' The timer stops only once the dialog is shown modally, so the steps below run
                ' exactly once.
                If dlg Is Nothing OrElse Not dlg.Modal Then Return
                timer.Stop()
                dlg.ComboBox1.Text = "[01]東病棟"
                dlg.TextBox1.Text = "看護師D"
                dlg.TextBox2.Text = "3"
                dlg.Button2.PerformClick()
                dlg.Button3.PerformClick()
            End Sub
        timer.Start()
        f.Button15.PerformClick()
        ' After the dialog closes, ComboBox3 holds the recorders of the ward chosen in ComboBox1,
        ' which is now only the nurse just added.
        Assert.Equal({"看護師D"}, f.ComboBox3.Items.Cast(Of String)())
        f.Close()
    End Sub

    <Fact>
    Public Sub NurseFormSearchesInsertsUpdatesAndDeletes()
        Dim f = OpenForm1(AddressOf SeedPatient)
        Dim n As New FrmNurseReg
        n.Show()
        ' DoEvents lets the form's Load run, which fills the ward list.
        Application.DoEvents()
        Assert.Equal({"[01]東病棟", "[02]西病棟"}, n.ComboBox1.Items.Cast(Of String)())
        Dim nurses = Function() Query(TRANS, "SELECT ByoutouCode,Operator_NameK,DispOrder FROM M_Nurse ORDER BY Operator_NameK").Rows _
                         .Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1) & ":" & r(2)).ToArray()
        ' A missing ward or name writes nothing.
        n.TextBox1.Text = "看護師X"
        n.Button2.PerformClick()
        n.ComboBox1.Text = "[01]東病棟"
        n.TextBox1.Text = ""
        n.Button2.PerformClick()
        Assert.Empty(nurses())

        ' Names go in out of order, and 看護師C with order 12 sits after 看護師A with order 1.
        For Each c In {("看護師B", "2"), ("看護師A", "1"), ("看護師C", "12")}
            n.TextBox1.Text = c.Item1
            n.TextBox2.Text = c.Item2
            n.Button2.PerformClick()
        Next
        n.ComboBox1.Text = "[02]西病棟"
        n.TextBox1.Text = "看護師B"
        n.TextBox2.Text = "5"
        ' Saving 看護師B again under ward 02 with order 5 replaces its row rather than adding one, so
        ' M_Nurse keeps a single 看護師B.
        n.Button2.PerformClick()
        Assert.Equal({"01:看護師A:1", "02:看護師B:5", "01:看護師C:12"}, nurses())

        n.ComboBox1.Text = "[01]東病棟"
        n.Button1.PerformClick()
        Assert.Equal({"看護師A", "看護師C"}, n.ListView1.Items.Cast(Of ListViewItem)().Select(Function(it) it.SubItems(1).Text))
        n.ListView1.Items(1).Selected = True
        ' Setting Selected does not fire Click, so the handler is run directly; it copies the
        ' chosen row's name and order into the text boxes.
        Raise(n, "ListView1_Click")
        Assert.Equal({"看護師C", "12"}, {n.TextBox1.Text, n.TextBox2.Text})
        Assert.Equal("削除しました。", MessageOf(Sub() n.Button4.PerformClick()))
        Assert.Equal({"01:看護師A:1", "02:看護師B:5"}, nurses())
        n.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub LicenceScreenShowsTheMacAndRefusesAWrongCode()
        ' With no licence, the licence screen opens along with Form1 and the mode stays "00".
        Dim f = OpenForm1()
        Dim lic = Application.OpenForms.OfType(Of FrmLicense)().Single()
        Assert.True(lic.Visible)
        Assert.Equal("00", gstrLicenseMode)
        Assert.Equal(gstrMacAddress, lic.TextBox1.Text)
        lic.Button1.PerformClick()
        Assert.Equal(lic.TextBox1.Text, Clipboard.GetText())

        lic.TextBox2.Text = "KH0000000000000000"
        Assert.Equal("ライセンスコードが違います。", MessageOf(Sub() lic.Button2.PerformClick()))
        ' A refused code writes no ParamKHRoot.ini beside the program and leaves the mode
        ' unchanged.
        Assert.False(IO.File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Form1).Assembly.Location), "ParamKHRoot.ini")))
        Assert.Equal("00", gstrLicenseMode)

        lic.Close()
        ' Button41 opens the licence screen again after it has been closed.
        f.Button41.PerformClick()
        Assert.True(Application.OpenForms.OfType(Of FrmLicense)().Single().Visible)
        Application.OpenForms.OfType(Of FrmLicense)().Single().Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub MessageFormShowsAtItsPlaceAndClosesOnAClick()
        ' Element 1 sets the form's Top and element 2 sets its Left, and gstrMsgContents becomes
        ' the label's text.
        gintMsgLocation(1) = 120
        gintMsgLocation(2) = 150
        gstrMsgContents = "登録しました。"
        Dim m As New FrmMsg
        m.Show()
        Application.DoEvents()
        Assert.Equal({120, 150}, {m.Top, m.Left})
        Assert.Equal("登録しました。", m.Label1.Text)
        Raise(m, "Label1_Click")
        Assert.True(m.IsDisposed)
    End Sub

End Class
