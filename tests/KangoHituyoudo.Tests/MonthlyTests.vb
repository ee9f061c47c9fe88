Imports System.Drawing.Printing

''' <summary>TabPage3: patient listing, per-ward and all-ward grids, month steps, printing.</summary>
Public Class MonthlyTests

    ' Ward 01 in December 2026: P1 all month, P2 until its transfer to ward 02 on 12/10, P5 only in
    ' November; P3 left and P4 came outside the month.
    Private Shared Sub SeedMonth()
        ' Day rows give the A, B and C totals and then a flag; 12/03, with flag 1 and no totals,
        ' is P1's leave day and shows as 外泊 in the grid.
        AddWard("01", "東病棟", 1)
        AddWard("02", "西病棟", 2)
        AddStay("S1", "P1", "山田", "20261120", "", "01")
        AddStay("S2", "P2", "佐藤", "20261201", "", "02", "201", "[20261210]_[01]東病棟")
        AddStay("S3", "P3", "鈴木", "20261101", "20261130", "01")
        AddStay("S4", "P4", "高橋", "20270105", "", "01")
        AddStay("S5", "P5", "田中", "20261101", "", "02", "201", "[20261110]_[01]東病棟")
        AddDay("P1", "20261130", "0", "0", "1")
        AddDay("P1", "20261201", "3", "0", "0")
        AddDay("P1", "20261202", "2", "2", "0")
        AddDay("P1", "20261203", "", "", "", "1")
        AddDay("P1", "20261204", "0", "0", "1")
        AddDay("P2", "20261205", "2", "3", "0")
        AddDay("P2", "20261215", "0", "0", "1")
    End Sub

    Private Shared Function OpenMonth(Optional seed As Action = Nothing) As Form1
        ' A Nothing seed falls back to SeedMonth, and DoEvents lets pending window messages from
        ' the tab and date changes run before the test acts.
        Dim f = OpenForm1(If(seed, AddressOf SeedMonth))
        f.TabControl1.SelectedTab = f.TabPage3
        f.DateTimePicker4.Value = #12/15/2026#
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Columns 4 to 34 (days 1 to 31) and 35 (month) of a grid row.</summary>
    Private Shared Function Days(lv As ListView, intRow As Integer, ParamArray intDays() As Integer) As String()
        ' Day d reads subitem d + 3, so day 1 is subitem 4 and 32 reads subitem 35, the month
        ' column.
        Return intDays.Select(Function(d) lv.Items(intRow).SubItems(d + 3).Text).ToArray()
    End Function

    <Fact>
    Public Sub WardGridCountsTheWardsPatientsOfTheMonth()
        Dim f = OpenMonth()
        f.ComboBox4.Text = "[01]東病棟"
        f.Button31.PerformClick()
        ' P2 comes in by its transfer row, whose ward is 01; P5's stay in 01 ended in November.
        Assert.Equal({"P1", "P2"}, f.ListView7.Items.Cast(Of ListViewItem)().Select(Function(it) it.SubItems(5).Text))
        Assert.Equal({"01", "01"}, f.ListView7.Items.Cast(Of ListViewItem)().Select(Function(it) it.SubItems(11).Text))
        ' The patient list ListView7 is filled but hidden; the grid has three summary rows
        ' followed by one row per listed patient, five rows in all.
        Assert.False(f.ListView7.Visible)
        Assert.Equal(5, f.ListView6.Items.Count)
        ' P1's days show A/B/C, day 3 shows leave, and days with no record, such as day 10, stay
        ' empty.
        Assert.Equal({"3/0/0", "2/2/0", "外泊", "0/0/1", "", "", "", ""}, Days(f.ListView6, 3, 1, 2, 3, 4, 5, 10, 15, 30))
        ' P2's days count in ward 01 up to the transfer only.
        Assert.Equal({"2/3/0", ""}, Days(f.ListView6, 4, 5, 15))
        ' Row 0 counts patients meeting the rule each day and row 1 counts patients with scores;
        ' day 3's leave and day 6 with no record add nothing, giving month totals of 3 and 4.
        Assert.Equal({"1", "0", "0", "1", "1", "0", "3"}, Days(f.ListView6, 0, 1, 2, 3, 4, 5, 6, 32))
        Assert.Equal({"1", "1", "0", "1", "1", "0", "4"}, Days(f.ListView6, 1, 1, 2, 3, 4, 5, 6, 32))
        ' Row 2 is row 0 over row 1 as a percentage, left empty when row 1 is 0; the month's 3 of
        ' 4 shows as 75.0, with one decimal place.
        Assert.Equal({"100", "0", "", "100", "100", "", "75.0"}, Days(f.ListView6, 2, 1, 2, 3, 4, 5, 6, 32))
        Dim cell = Function(r As Integer, d As Integer) f.ListView6.Items(r).SubItems(d + 3).ForeColor
        ' Cells of days meeting the rule are red: 3/0/0, 0/0/1 and 2/3/0 meet it, and 2/2/0 does
        ' not.
        Assert.Equal({Color.Red, Color.Black, Color.Red, Color.Red}, {cell(3, 1), cell(3, 2), cell(3, 4), cell(4, 5)})
        f.Close()
    End Sub

    <Fact>
    Public Sub AllWardGridFillsOneBlockPerWard()
        Dim f = OpenMonth()
        f.Button32.PerformClick()
        Assert.Equal("[00]全病棟", f.ComboBox4.Text)
        Dim lv = f.ListView6
        ' Blocks 00, 01 and 02 of eight rows, then by admission P5 (02), P1 (01), P2 (02) and P2's
        ' transfer row (01).
        Assert.Equal({"0001", "0101", "0201"}, {Cell(lv, 0, 1), Cell(lv, 8, 1), Cell(lv, 16, 1)})
        Assert.Equal({"02", "01", "02", "01"}, Enumerable.Range(24, 4).Select(Function(i) lv.Items(i).Text))
        ' Row 26 subitem 18 is P2's day 15 in ward 02, and row 27 subitem 8 is its day 5 in ward
        ' 01.
        Assert.Equal({"0/0/1", "2/3/0"}, {Cell(lv, 26, 18), Cell(lv, 27, 8)})
        ' Block 00: every patient.
        Assert.Equal({"1", "0", "0", "1", "1", "1", "4"}, Days(lv, 1, 1, 2, 3, 4, 5, 15, 32))
        Assert.Equal({"1", "1", "0", "1", "1", "1", "5"}, Days(lv, 2, 1, 2, 3, 4, 5, 15, 32))
        Assert.Equal({"100", "0", "", "100", "100", "100", "80.0"}, Days(lv, 3, 1, 2, 3, 4, 5, 15, 32))
        ' Rows 4 to 6 split row 0 by branch of the rule: A 2 and B 3 on day 5, A 3 on day 1, and C
        ' 1 on days 4 and 15.
        Assert.Equal({"0", "1", "1"}, Days(lv, 4, 1, 5, 32))
        Assert.Equal({"1", "0", "1"}, Days(lv, 5, 1, 5, 32))
        Assert.Equal({"0", "1", "1", "2"}, Days(lv, 6, 1, 4, 15, 32))
        Assert.All(Days(lv, 7, 1, 4, 5, 15, 32), Sub(s) Assert.Equal("", s))
        ' Block 01 holds P1 and P2 up to the transfer, block 02 P2 after it.
        Assert.Equal({"1", "1", "0", "3"}, Days(lv, 9, 1, 5, 15, 32))
        ' Block 02 starts at row 16, so row 17 counts P2's day 15 there and row 22 counts its
        ' C-rule day.
        Assert.Equal({"0", "0", "1", "1"}, Days(lv, 17, 1, 5, 15, 32))
        Assert.Equal({"", "100", "100.0"}, Days(lv, 19, 1, 15, 32))
        Assert.Equal("1", Days(lv, 22, 15)(0))
        Assert.Equal(Color.Red, lv.Items(26).SubItems(18).ForeColor)
        f.Close()
    End Sub

    <Fact>
    Public Sub WardHistoryFromTransferLines()
        Dim f As New Form1
        ' Segments read code,from,to]; with no transfer lines the current ward covers the whole
        ' stay, and 99999999 marks an open end.
        Assert.Equal("02,20261201,99999999]", f.GetByoutouReki("20261201", "99999999", "", "02"))
        ' A line [D]_[X] closes ward X on day D and the next ward starts the day after, so 01 runs
        ' from 12/01 to 12/10 and 02 from 12/11; here the last segment is the current ward,
        ' running up to discharge.
        Assert.Equal("01,20261201,20261210]02,20261211,99999999]",
                     f.GetByoutouReki("20261201", "99999999", "[20261210]_[01]東病棟", "02"))
        Assert.Equal("01,20261201,20261205]03,20261206,20261231]02,20270101,20270120]",
                     f.GetByoutouReki("20261201", "20270120", "[20261205]_[01]東病棟" & vbCrLf & "[20261231]_[03]南病棟", "02"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub MonthButtonsStepShowAndClose()
        Dim f = OpenMonth()
        f.ComboBox4.Text = "[01]東病棟"
        f.Button33.PerformClick()
        Assert.Equal(11, f.DateTimePicker4.Value.Month)
        ' November: P1, P3 and P5's stay in ward 01; P1's 11/30 meets the rule.
        Assert.Equal({"P1", "P3", "P5"}, f.ListView7.Items.Cast(Of ListViewItem)().Select(Function(it) it.SubItems(5).Text).OrderBy(Function(s) s))
        Assert.Equal("1", Days(f.ListView6, 0, 30)(0))
        ' Button34 steps forward one month, and Button28 returns the picker to today.
        f.Button34.PerformClick()
        Assert.Equal(12, f.DateTimePicker4.Value.Month)
        Assert.Equal("1", Days(f.ListView6, 0, 1)(0))
        f.Button28.PerformClick()
        Assert.Equal(Today, f.DateTimePicker4.Value.Date)

        f.Button27.PerformClick()
        ' Button27 shows the patient list and Button26 shows the grid; Button29 closes and
        ' disposes the form.
        Assert.True(f.ListView7.Visible And Not f.ListView6.Visible)
        f.Button26.PerformClick()
        Assert.True(f.ListView6.Visible And Not f.ListView7.Visible)
        f.Button29.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub PrintingTheGridTakesAsManyPagesAsItsRows()
        Dim f = OpenMonth(Sub()
                              AddWard("01", "東病棟", 1)
                              For i = 1 To 60
                                  ' Sixty patients plus the three summary rows make the 63 grid
                                  ' rows.
                                  AddStay("S" & i, "P" & i, "患者" & i, "20261201", "", "01")
                              Next
                          End Sub)
        f.ComboBox4.Text = "[01]東病棟"
        Dim pages = Function() As Integer
                        ' A new PreviewPrintController is set on each call, so its page list holds
                        ' only this print; Button40 prints PrintDocument2 through it.
                        Dim preview As New PreviewPrintController
                        f.PrintDocument2.PrintController = preview
                        f.Button40.PerformClick()
                        Return preview.GetPreviewPageInfo().Length
                    End Function
        f.Button31.PerformClick()
        Assert.Equal(63, f.ListView6.Items.Count)
        Assert.Equal(2, pages())
        Query(TRANS, "DELETE FROM T_NSDATA01 WHERE Kanja_ID <> 'P1'")
        f.Button31.PerformClick()
        ' With P1 alone the grid has four rows and fits on one page.
        Assert.Equal(1, pages())
        f.Close()
    End Sub

End Class
