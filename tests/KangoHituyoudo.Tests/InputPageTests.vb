''' <summary>TabPage1: ward patient list, stays, daily A/B/C evaluation, registration.</summary>
Public Class InputPageTests

    ''' <summary>
    ''' Seeds wards 01 and 02, rooms 101 and 102 in ward 01 and 201 in ward 02, and nurses A and B
    ''' in ward 01 and C in ward 02; rooms go to the MASTER database and nurses to TRANS, and later
    ''' asserts on the room and nurse lists expect only ward 01's rows in DispOrder.
    ''' </summary>
    Private Shared Sub SeedWards()
        AddWard("01", "東病棟", 1)
        AddWard("02", "西病棟", 2)
        Query(MASTER, "INSERT INTO M_Room (Ward_Code,RoomNo,DispOrder) VALUES ('01','101',1),('01','102',2),('02','201',1)")
        Query(TRANS, "INSERT INTO M_Nurse (ByoutouCode,Operator_NameK,DispOrder) VALUES ('01','看護師A',1),('01','看護師B',2),('02','看護師C',1)")
    End Sub

    ''' <summary>Lists ward 01 on 2026/12/10 and clicks its first row, as a user loads a stay.</summary>
    Private Shared Sub LoadFirstStay(f As Form1)
        ' The ward code comes from the bracketed part of the combo text; DateTimePicker1 sets the
        ' listing day and DateTimePicker2 the day being evaluated.
        f.ComboBox1.Text = "[01]東病棟"
        f.DateTimePicker1.Value = #12/10/2026#
        f.DateTimePicker2.Value = #12/10/2026#
        f.Button1.PerformClick()
        ' The selection is set before the click is raised, so row 0 is the selected row when the
        ' handler runs.
        f.ListView4.Items(0).Selected = True
        Raise(f, "ListView4_Click")
    End Sub

    Private Shared Function Row(lv As ListView, strCode As String) As ListViewItem
        ' First throws when no row's first column equals strCode, so a missing item code fails the
        ' test instead of returning Nothing.
        Return lv.Items.Cast(Of ListViewItem)().First(Function(it) it.Text = strCode)
    End Function

    <Fact>
    Public Sub WardListShowsTheWardsPatientsInStayOnTheDay()
        ' Traced for 12/10: S1 (still open) and S2 (discharged that day) are listed, S3 left on
        ' 12/09, S4 comes on 12/11, and S5 is in ward 02; column 8 holds the patient ID.
        Dim f = OpenForm1(Sub()
                              SeedWards()
                              AddStay("S1", "P1", "山田", "20261201", "", "01", "102")
                              AddStay("S2", "P2", "佐藤", "20261101", "20261210", "01", "101")
                              AddStay("S3", "P3", "鈴木", "20261101", "20261209", "01")
                              AddStay("S4", "P4", "高橋", "20261211", "", "01")
                              AddStay("S5", "P5", "田中", "20261201", "", "02")
                          End Sub)
        f.ComboBox1.Text = "[01]東病棟"
        f.DateTimePicker1.Value = #12/10/2026#
        f.Button1.PerformClick()
        ' In room order; discharged the day before or admitted the day after are left out.
        Assert.Equal({"P2", "P1"}, f.ListView4.Items.Cast(Of ListViewItem)().Select(Function(it) it.SubItems(8).Text))
        ' The recorder combo is filled with ward 01's nurses only, in DispOrder.
        Assert.Equal({"看護師A", "看護師B"}, f.ComboBox3.Items.Cast(Of String)())

        ' A ward text without a "[code]" lists nothing new.
        For Each strWard In {"東病棟", "[]東病棟"}
            f.ComboBox1.Text = strWard
            f.Button1.PerformClick()
            ' The count stays at the two rows of the earlier listing.
            Assert.Equal(2, f.ListView4.Items.Count)
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub StayHistoryListsNewestFirstAndHeaderClicksReverse()
        Dim f = OpenForm1(Sub()
                              SeedWards()
                              AddStay("S1", "P1", "山田", "20260301", "20260310", "01")
                              AddStay("S2", "P1", "山田", "20261201", "", "02")
                              AddStay("S3", "P1", "山田", "20260801", "20260820", "01")
                              AddStay("S4", "P2", "佐藤", "20260901", "", "01")
                          End Sub)
        Dim order = Function() f.ListView4.Items.Cast(Of ListViewItem)().Select(Function(it) it.SubItems(2).Text).ToArray()
        ' Button2 searches stays by the patient ID in TextBox27 across both wards, so P1's three
        ' stays appear and P2's does not; column 2 is the admission date.
        f.TextBox27.Text = "P1"
        f.Button2.PerformClick()
        Assert.Equal({"20261201", "20260801", "20260301"}, order())
        Raise(f, "ListView4_ColumnClick", New ColumnClickEventArgs(2))
        ' The first click on the column leaves the newest-first order as it was, and the second
        ' reverses it to oldest first.
        Assert.Equal({"20261201", "20260801", "20260301"}, order())
        Raise(f, "ListView4_ColumnClick", New ColumnClickEventArgs(2))
        Assert.Equal({"20260301", "20260801", "20261201"}, order())
        f.Close()
    End Sub

    <Fact>
    Public Sub ClickingAStayLoadsPatientStayAndBothDaysScores()
        Dim f = OpenForm1(Sub()
                              SeedWards()
                              AddStay("S1", "P1", "山田", "20261201", "20261231", "01", "102", "[20261205]_[02]西病棟")
                              ' Item strings hold code,score pairs, each closed by ']', and the
                              ' memo string holds a code plus its note, each closed by ']_]', as
                              ' the registered rows in the later tests show.
                              AddDay("P1", "20261210", "3", "", "", "0", "1001,1]1007,2]", "1001メモ]_]")
                              AddDay("P1", "20261209", "0", "", "", "0", "1001,0]")
                          End Sub)
        LoadFirstStay(f)
        Assert.Equal("S1", f.TextBox36.Text)
        Assert.Equal("P1", f.TextBox27.Text)
        Assert.Equal("山田", f.TextBox28.Text)
        Assert.Equal("1950/04/10", f.TextBox31.Text)
        ' The expected age is whole years up to today: one less while this year's April 10 is
        ' still ahead.
        Dim intAge = Today.Year - 1950 - If(Today < New Date(Today.Year, 4, 10), 1, 0)
        Assert.Equal(CStr(intAge), f.TextBox32.Text)
        Assert.Equal("2026/12/01", f.TextBox33.Text)
        Assert.Equal("2026/12/31", f.TextBox34.Text)
        Assert.Equal("[01]病棟01", f.ComboBox5.Text)
        Assert.Equal({"101", "102"}, f.ComboBox6.Items.Cast(Of String)())
        Assert.Equal("102", f.ComboBox6.Text)
        ' The transfer note is shown as stored, in the form [yyyyMMdd]_[code]name.
        Assert.Equal("[20261205]_[02]西病棟", f.TextBox35.Text)
        ' The day's scores go to columns 10 and 12 and the day before's to column 8.
        Dim r = Row(f.ListView1, "1001")
        ' Columns 9 and 7 hold the word for the score beside them: 1 shows as あり and 0 as なし.
        Assert.Equal({"1", "あり", "0", "なし", "メモ"}, {r.SubItems(10).Text, r.SubItems(9).Text, r.SubItems(8).Text, r.SubItems(7).Text, r.SubItems(12).Text})
        Assert.Equal("2", Row(f.ListView1, "1007").SubItems(10).Text)
        ' The stored A total of 3 is shown, and the options for 1001 at 1 and 1007 at 2 are
        ' checked; TextBox1 carries 1001's note.
        Assert.Equal("3", f.TextBox23.Text)
        Assert.True(f.RadioButton2.Checked)
        Assert.True(f.RadioButton14.Checked)
        Assert.Equal("メモ", f.TextBox1.Text)
        Assert.Equal("看護師A", f.ComboBox3.Text)

        f.Button17.PerformClick()
        ' Button17 empties the stay fields, including the key in TextBox36.
        Assert.Equal({"", "", "", ""}, {f.TextBox36.Text, f.TextBox27.Text, f.TextBox33.Text, f.TextBox35.Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub RegisteringAStayMakesAKeyThenUpdatesTheSameRow()
        Dim f = OpenForm1(AddressOf SeedWards)
        f.TextBox27.Text = "P9"
        f.TextBox28.Text = "新規"
        f.TextBox29.Text = "シンキ"
        f.TextBox30.Text = "女"
        f.TextBox31.Text = "1960/01/02"
        ' Label15 opens the calendar on the first click and writes the chosen date to TextBox33 on
        ' the second; Label16 does the same for TextBox34, with the calendar placed at Top 105.
        Raise(f, "Label15_Click")
        Assert.True(f.MonthCalendar1.Visible)
        f.MonthCalendar1.SetDate(#12/3/2026#)
        Raise(f, "Label15_Click")
        Raise(f, "Label16_Click")
        Assert.Equal(105, f.MonthCalendar1.Top)
        f.MonthCalendar1.SetDate(#12/20/2026#)
        Raise(f, "Label16_Click")
        ' Dates are shown as yyyy/MM/dd and stored as yyyyMMdd, as the row checked below holds
        ' 20261203.
        Assert.Equal("2026/12/03", f.TextBox33.Text)
        Assert.Equal("2026/12/20", f.TextBox34.Text)
        f.ComboBox5.SelectedIndex = 0
        f.ComboBox6.Text = "101"
        ' Transfer notes stay sorted by date whatever order they are added in.
        f.ComboBox7.Text = "[02]西病棟"
        f.DateTimePicker5.Value = #12/8/2026#
        ' Button37 adds a line [yyyyMMdd]_[code]name built from DateTimePicker5 and ComboBox7; the
        ' 12/05 line, added second, is placed before the 12/08 one, with lines joined by CRLF.
        f.Button37.PerformClick()
        f.DateTimePicker5.Value = #12/5/2026#
        f.Button37.PerformClick()
        Assert.Equal("[20261205]_[02]西病棟" & vbCrLf & "[20261208]_[02]西病棟", f.TextBox35.Text)

        Dim strBefore = Format(Now, "yyyyMMddHHmmss")
        Raise(f, "Button38_Click")
        Assert.Equal("登録しました。", gstrMsgContents)
        Dim strKey = f.TextBox36.Text
        ' The new key is the time of registration as yyyyMMddHHmmss; fixed-width digits make
        ' string order match time order, so InRange between the times taken before and after
        ' checks it.
        Assert.InRange(strKey, strBefore, Format(Now, "yyyyMMddHHmmss"))
        f.TextBox28.Text = "変更"
        ' With TextBox36 holding the key, the second registration updates that row, so the table
        ' keeps one row carrying the changed name.
        Raise(f, "Button38_Click")
        Dim dt = Query(TRANS, "SELECT * FROM T_NSDATA01")
        Assert.Equal(1, dt.Rows.Count)
        Dim dr = dt.Rows(0)
        Assert.Equal({strKey, "P9", "変更", "20261203", "20261220", "01", "東病棟", "101", "19600102"},
                     {dr("Satsuei_ID"), dr("Kanja_ID"), dr("Kanja_NameK"), dr("NyuDate"), dr("TaiinDate"), dr("Hosp_WardCode"), dr("Hosp_Ward"), dr("ByouRoom"), dr("Kanja_Birth")})
        f.Close()
    End Sub

    <Fact>
    Public Sub EvaluationRegistersAThenBIntoOneRowOfTheDay()
        Dim f = OpenForm1(Sub()
                              SeedWards()
                              AddStay("S1", "P1", "山田", "20261201", "", "01")
                          End Sub)
        LoadFirstStay(f)
        f.ListView4.Items(0).Selected = False
        ' InputNurse is taken from ComboBox3; Button3 followed by ListView1_Click opens the A item
        ' group, where RadioButton2 gives item 1001 a score of 1.
        f.ComboBox3.Text = "看護師B"
        f.Button3.PerformClick()
        Raise(f, "ListView1_Click")
        Assert.True(f.GroupBox1.Visible)
        f.RadioButton2.Checked = True
        f.TextBox1.Text = "処置あり"
        Raise(f, "Button12_Click")
        Assert.Equal("A分類登録しました。", gstrMsgContents)

        ' Button4 switches to the B page: ListView2 and Button7 show, while ListView1 and
        ' GroupBox1 hide.
        f.Button4.PerformClick()
        Assert.True(f.ListView2.Visible And Not f.ListView1.Visible And f.Button7.Visible And Not f.GroupBox1.Visible)
        Raise(f, "ListView2_Click")
        Assert.True(f.GroupBox10.Visible)
        f.RadioButton19.Checked = True
        f.RadioButton22.Checked = True
        Raise(f, "Button13_Click")
        Assert.Equal("B分類登録しました。", gstrMsgContents)
        ' Registering B a second time after changing an option rewrites B in the same day row
        ' instead of adding a row, and the A total of 1 and its note stay.
        f.RadioButton18.Checked = True
        Raise(f, "Button13_Click")

        Dim dt = Query(TRANS, "SELECT * FROM T_NSDATA04")
        Assert.Equal(1, dt.Rows.Count)
        Dim dr = dt.Rows(0)
        ' The row is keyed by patient and by DateTimePicker2's day; items never touched are stored
        ' with score 0 and an empty note.
        Assert.Equal({"P1", "20261210", "1", "3", "0", "看護師B"}, {dr("Kanja_ID"), dr("Kensa_Ymd"), dr("ATen"), dr("BTen"), dr("ZainFlg"), dr("InputNurse")})
        Assert.StartsWith("1001,1]1002,0]", CStr(dr("KangoData01")))
        Assert.StartsWith("1001処置あり]_]1002]_]", CStr(dr("KangoData04")))
        Assert.StartsWith("2001,1]2002,2]2003,0]", CStr(dr("KangoData02")))
        f.Close()
    End Sub

    <Fact>
    Public Sub RegisterRefusesADayBeforeAdmissionAndStoresLeaveAsEmptyScores()
        Dim f = OpenForm1(Sub()
                              SeedWards()
                              AddStay("S1", "P1", "山田", "20261201", "", "01")
                          End Sub)
        LoadFirstStay(f)
        f.DateTimePicker2.Value = #11/30/2026#
        ' A day before the 12/01 admission produces the message and writes no row; the admission
        ' day itself is accepted below.
        Assert.Equal("入院日より前の日付に対しては登録できません。", MessageOf(Sub() Raise(f, "Button12_Click")))
        Assert.Equal(0, Query(TRANS, "SELECT * FROM T_NSDATA04").Rows.Count)

        f.DateTimePicker2.Value = #12/1/2026#
        f.ListView4.Items(0).Selected = False
        f.Button5.PerformClick()
        f.RadioButton36.Checked = True
        ' With leave chosen in ComboBox2, the C option checked before registering is not kept: the
        ' row has flag 1, an empty C total and empty item strings.
        f.ComboBox2.Text = "外泊"
        Raise(f, "Button14_Click")
        Assert.Equal("", f.TextBox25.Text)
        Dim dr = Query(TRANS, "SELECT * FROM T_NSDATA04").Rows(0)
        Assert.Equal({"20261201", "1", "", "", ""}, {dr("Kensa_Ymd"), dr("ZainFlg"), dr("CTen"), dr("KangoData03"), dr("KangoData06")})
        f.Close()
    End Sub

    <Fact>
    Public Sub DayButtonsStepAndCopyTheDayBefore()
        Dim f = OpenForm1(Sub()
                              SeedWards()
                              AddStay("S1", "P1", "山田", "20261201", "", "01")
                              AddDay("P1", "20261210", "2", "", "", "0", "1001,1]1002,1]")
                              AddDay("P1", "20261209", "2", "", "", "1", "1003,1]")
                              Query(TRANS, "UPDATE T_NSDATA04 SET ZerojiCnt = '5' WHERE Kensa_Ymd = '20261210'")
                          End Sub)
        LoadFirstStay(f)
        ' Button10 steps DateTimePicker2 back one day and the column 9 header follows it; 12/09's
        ' flag 1 shows as 外泊 in ComboBox2.
        f.Button10.PerformClick()
        Assert.Equal(#12/9/2026#, f.DateTimePicker2.Value.Date)
        Assert.Equal("2026/12/09", f.ListView1.Columns(9).Text)
        Assert.Equal({"2", "外泊"}, {f.TextBox23.Text, f.ComboBox2.Text})
        Assert.Equal("1", Row(f.ListView1, "1003").SubItems(10).Text)
        f.Button11.PerformClick()
        ' Button11 steps forward to 12/10: flag 0 empties ComboBox2, TextBox26 shows the stored
        ' ZerojiCnt of 5, and 12/09's item 1003 moves to column 8.
        Assert.Equal({"2", "", "5"}, {f.TextBox23.Text, f.ComboBox2.Text, f.TextBox26.Text})
        Assert.Equal("1", Row(f.ListView1, "1003").SubItems(8).Text)

        ' Button6 copies the day before onto the shown day: 1001 loses its score, 1003 gets 1, the
        ' A total becomes 1, and the options follow the copied scores.
        f.Button6.PerformClick()
        Assert.Equal({"", "1"}, {Row(f.ListView1, "1001").SubItems(10).Text, Row(f.ListView1, "1003").SubItems(10).Text})
        Assert.Equal("1", f.TextBox23.Text)
        Assert.True(f.RadioButton6.Checked And f.RadioButton1.Checked)

        ' A fixed recorder stays; otherwise the day's recorder is shown.
        f.CheckBox1.Checked = True
        f.ComboBox3.Text = "看護師B"
        ' With CheckBox1 checked, Button9 keeps the chosen recorder; with it unchecked, the day's
        ' stored recorder is shown.
        f.Button9.PerformClick()
        Assert.Equal("看護師B", f.ComboBox3.Text)
        f.CheckBox1.Checked = False
        f.Button9.PerformClick()
        Assert.Equal("看護師A", f.ComboBox3.Text)
        ' A day with no record keeps nothing of the day shown before.
        f.Button11.PerformClick()
        Assert.Equal("", f.TextBox26.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub TotalsAndTheTargetRule()
        Dim f = OpenForm1()
        ' Magenta on TextBox26 marks a day that meets the rule; each SetFromFrame call recomputes
        ' one of the A, B and C totals into TextBox23 to TextBox25.
        Dim colTarget = Color.FromArgb(255, 0, 255)
        ' A 2 and B 3, A 3, or C 1 meet the rule; A 2 and B 2 does not.
        For Each c In {({"2", "3", "0"}, True), ({"3", "0", "0"}, True), ({"0", "0", "1"}, True), ({"2", "2", "0"}, False)}
            f.ResetRadioButton()
            ' RadioButton14 alone gives A 2 and adding RadioButton2 gives A 3; RadioButton19 with
            ' RadioButton24 gives B 3, RadioButton32 gives B 2, and RadioButton48 gives C 1; A 2
            ' with B 2 fails because both B and A are below 3.
            If c.Item1(0) = "2" Then f.RadioButton14.Checked = True
            If c.Item1(0) = "3" Then f.RadioButton2.Checked = True : f.RadioButton14.Checked = True
            If c.Item1(1) = "3" Then f.RadioButton19.Checked = True : f.RadioButton24.Checked = True
            If c.Item1(1) = "2" Then f.RadioButton32.Checked = True
            If c.Item1(2) = "1" Then f.RadioButton48.Checked = True
            f.SetFromFrame("AA")
            f.SetFromFrame("BB")
            f.SetFromFrame("CC")
            Assert.Equal(c.Item1, {f.TextBox23.Text, f.TextBox24.Text, f.TextBox25.Text})
            Assert.Equal(c.Item2, f.TextBox26.BackColor = colTarget)
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub StockCommentsOfAnItemAppendToItsNote()
        Dim f = OpenForm1(Sub()
                              Query(MASTER, "INSERT INTO T_CmntMemo (Ctg,CmntMemo,DispOrder) VALUES ('1001','除圧',2),('1001','体位変換',1),('1007','ドレーン',1)")
                          End Sub)
        Raise(f, "TextBox1_Click")
        ' No list shows while item 1001 has no score; once RadioButton2 scores it, 1001's comments
        ' show in DispOrder, not in insertion order.
        Assert.False(f.ListBox1.Visible)
        f.RadioButton2.Checked = True
        Raise(f, "TextBox1_Click")
        Assert.True(f.ListBox1.Visible)
        Assert.Equal({"体位変換", "除圧"}, f.ListBox1.Items.Cast(Of String)())
        f.ListBox1.SelectedIndex = 1
        Raise(f, "ListBox1_Click")
        f.ListBox1.SelectedIndex = 0
        Raise(f, "ListBox1_Click")
        ' Each pick appends the selected comment on a new line, so picking index 1 and then index
        ' 0 gives 除圧 followed by 体位変換.
        Assert.Equal("除圧" & vbCrLf & "体位変換", f.TextBox1.Text)

        f.RadioButton14.Checked = True
        Raise(f, "TextBox7_Click")
        ' TextBox7 is the note of item 1007, so only that item's comment is listed.
        Assert.Equal({"ドレーン"}, f.ListBox1.Items.Cast(Of String)())
        f.ListBox1.SelectedIndex = 0
        Raise(f, "ListBox1_Click")
        Assert.Equal("ドレーン", f.TextBox7.Text)
        f.Close()
    End Sub

End Class
