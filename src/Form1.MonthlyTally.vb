' Builds a month-by-day grid in ListView6 from the patients listed in ListView7 and their
' T_NSDATA04 records, then tallies that grid. Button25_Click lays out three summary rows and then
' one row per patient. Button30_Click lays out an eight-row block for each ward and then patient
' rows whose item text is the ward code. In both layouts the cell for day d sits in column d+3 and
' holds either "A/B/C" scores or the 外泊 label. CheckResult reads the Button25_Click layout and
' CheckResultAll reads the Button30_Click layout by fixed row offsets, so each must run after its
' matching builder.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the single-block layout: summary rows 0 to 2, then patient i of ListView7 at row i+3,
    ''' with day cells taken from that patient's T_NSDATA04 records in the picked month.
    ''' </summary>
    Public Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        Dim i, j, iRow, iCol, k, l, ii As Integer : Dim sWork1(), sWork2() As String
        Dim sWorkA(30) As String
        Dim sWorkH(10), sWorkK(10) As String
        Dim strNow, strHp As String
        Dim sLine(2, 10) As String
        ' The list stays hidden while it is rebuilt; both the early exit and the normal end make
        ' it visible again.
        ListView6.Visible = False
        ListView6.Items.Clear()
        ' Column headers 4 to 34 get the day numbers 1 to 31.
        For i = 1 To 31
            ListView6.Columns.Item(i + 3).Text = i
        Next i
        iRow = 0
        With ListView6
        ' Every row gets item text plus 3 fixed subitems and 32 empty ones, giving SubItems 0 to
        ' 35: day d at column d+3 and the monthly total at 35. CheckResult writes into rows 0, 1
        ' and 2 by index.
        .Items.Add("", iRow)
        .Items(iRow).SubItems.Add("0010")
        .Items(iRow).SubItems.Add("")
        .Items(iRow).SubItems.Add("該当人数")
        For i = 1 To 32
            .Items(iRow).SubItems.Add("")
        Next
        iRow = iRow + 1
        .Items.Add("", iRow)
        .Items(iRow).SubItems.Add("0011")
        .Items(iRow).SubItems.Add("")
        .Items(iRow).SubItems.Add("在院人数")
        For i = 1 To 32
            .Items(iRow).SubItems.Add("")
        Next
        iRow = iRow + 1
        .Items.Add("", iRow)
        .Items(iRow).SubItems.Add("0012")
        .Items(iRow).SubItems.Add("")
        .Items(iRow).SubItems.Add("比率")
        For i = 1 To 32
            .Items(iRow).SubItems.Add("")
        Next
        iRow = iRow + 1
        End With
        ' With no patients, only the three empty summary rows are shown.
        k = ListView7.Items.Count : If k = 0 Then ListView6.Visible = True : Exit Sub
        strNow = Format(DateTimePicker4.Value, "yyyyMMdd")
        Using cn As New OleDbConnection
            Using cm As New OleDbCommand
                Using da As New OleDbDataAdapter
                    Dim ds As New DataSet
                    Dim dt As DataTable
                    Dim dr As DataRow
                    Dim strTableName = "T_NSDATA04"
                    ' The connection is never opened here; the data adapter opens and closes it on
                    ' each Fill.
                    cn.ConnectionString = gstrConnKangodoTRANS
                    For i = 0 To k - 1
                        ' From each ListView7 row: SubItems(5) is the query key, 13 the period
                        ' list, 11 the code matched inside that list, and 2, 6 and 7 are only
                        ' displayed.
                        strHp = ListView7.Items(i).SubItems(5).Text & ""
                        sWorkK(1) = ListView7.Items(i).SubItems(2).Text & ""
                        sWorkK(2) = ListView7.Items(i).SubItems(13).Text & ""
                        sWorkK(3) = ListView7.Items(i).SubItems(11).Text & ""
                        sWorkK(4) = ListView7.Items(i).SubItems(6).Text & ""
                        sWorkK(5) = ListView7.Items(i).SubItems(7).Text & ""

                        With ListView6
                            ' A row is added before the key check, so patient i always lands on
                            ' row i+3 even when nothing is queried for it.
                            .Items.Add("", iRow)
                            .Items(iRow).SubItems.Add(sWorkK(1) & sWorkK(5))
                            .Items(iRow).SubItems.Add(sWorkK(1))
                            .Items(iRow).SubItems.Add(sWorkK(4))
                            For ii = 1 To 32
                                .Items(iRow).SubItems.Add("")
                            Next
                        End With

                        If Len(strHp) < 1 Then GoTo NextPatient
                        cm.Connection = cn
                        cm.CommandText = "SELECT * FROM T_NSDATA04 Where Kanja_ID = ? ORDER BY Kensa_Ymd DESC"
                        cm.Parameters.Clear()
                        ' OleDb binds the ? placeholder by position, so the parameter name does
                        ' not matter.
                        cm.Parameters.AddWithValue("@Kanja_ID", strHp)
                        da.SelectCommand = cm
                        ' Fill appends to the same named table in ds; the Clear after the record
                        ' loop stops one patient's rows from being read again for the next
                        ' patient.
                        da.Fill(ds, strTableName)
                        dt = ds.Tables(strTableName)
                        For j = 0 To (dt.Rows.Count - 1)
                            dr = dt.Rows(j)
                            sWorkH(1) = dr("Kanja_NameA").ToString()
                            sWorkH(2) = dr("Kanja_NameK").ToString()
                            sWorkH(3) = dr("ZainFlg").ToString()
                            sWorkH(4) = dr("ATen").ToString()
                            sWorkH(5) = dr("BTen").ToString()
                            sWorkH(6) = dr("CTen").ToString()
                            sWorkH(10) = dr("Kensa_Ymd").ToString()
                            ' A record is kept only when GetLeftString(…, 6) gives the same text
                            ' for Kensa_Ymd and for strNow, the picker date in yyyyMMdd form.
                            If GetLeftString(sWorkH(10), 6) <> GetLeftString(strNow, 6) Then GoTo NextRecord

                            ' The period slots are cleared and parsed again for each record,
                            ' although they depend only on the patient's ListView7 row.
                            For ii = 1 To 10
                                sLine(1, ii) = "" : sLine(2, ii) = ""
                            Next
                            ' The list is split on "]"; the extra "]]" and the ",,," below make
                            ' sure the indexes read afterwards exist, even for an empty string.
                            sWork1 = Split(sWorkK(2) & "]]", "]")
                            For ii = 0 To sWork1.Length - 1
                                ' Pieces shorter than 18 characters are skipped; ",start,end" with
                                ' two 8-character dates is exactly 18.
                                If Len(sWork1(ii)) < 18 Then GoTo NextPeriod
                                sWork2 = Split(sWork1(ii) & ",,,", ",")
                                If Len(sWork2(0)) < 1 Then GoTo NextPeriod
                                ' Only periods whose first field equals the patient's SubItems(11)
                                ' code are kept.
                                If sWork2(0) <> sWorkK(3) Then GoTo NextPeriod
                                ' Each period fills the first free slot among 10; any further
                                ' periods are dropped.
                                For l = 1 To 10
                                    If Len(sLine(1, l)) = 0 Then
                                        sLine(1, l) = sWork2(1)
                                        sLine(2, l) = sWork2(2)
                                        Exit For
                                    End If
                                Next
NextPeriod:
                            Next
                            sWorkA(1) = "00"
                            For ii = 1 To 10
                                ' Both bounds must be 8 characters long. For yyyyMMdd text, string
                                ' comparison matches date order, and both ends of the range are
                                ' included.
                                If Len(sLine(1, ii)) = 8 And Len(sLine(2, ii)) = 8 Then
                                    If sWorkH(10) >= sLine(1, ii) And sWorkH(10) <= sLine(2, ii) Then sWorkA(1) = "01"
                                End If
                            Next
                            If sWorkA(1) <> "01" Then GoTo NextRecord
                            ' The last two characters of Kensa_Ymd give the day, so day 15 goes to
                            ' column 18. If several records fall on the same day, the last one
                            ' read overwrites the cell.
                            iCol = Val(GetRightString(sWorkH(10), 2)) + 3
                            With ListView6
                                ' A ZainFlg of "1" writes the label; otherwise the cell shows
                                ' ATen/BTen/CTen, e.g. "2/3/0".
                                If sWorkH(3) = "1" Then
                                    .Items(iRow).SubItems(iCol).Text = "外泊"
                                Else
                                    .Items(iRow).SubItems(iCol).Text = sWorkH(4) & "/" & sWorkH(5) & "/" & sWorkH(6)
                                End If
                            End With
NextRecord:
                        Next j
                        dt.Clear()
NextPatient:
                        ' Runs on both the queried and the skipped path, keeping iRow equal to
                        ' i+3.
                        iRow = iRow + 1
                    Next i
                End Using
            End Using
        End Using
        ListView6.Visible = True
    End Sub
    ''' <summary>
    ''' Tallies the Button25_Click layout: for each day it counts the patient cells that meet the
    ''' score criteria (row 0) and the filled cells (row 1), and writes their percentage (row 2).
    ''' Cells that meet the criteria turn red.
    ''' </summary>
    Public Sub CheckResult()
        Dim i, j, k As Integer : Dim sWork1() As String
        Dim intCount(2, 32) As Integer
        Dim sngRito(32) As Single
        Dim sZero(32) As String
        Dim sWorkA(10) As String
        ' Three rows or fewer means there are no patient rows to count.
        k = ListView6.Items.Count : If k <= 3 Then Exit Sub
        For i = 1 To 32
            intCount(1, i) = 0 : intCount(2, i) = 0
            sngRito(i) = 0
            sZero(i) = "00"
        Next
        For i = 1 To 31
            For j = 3 To k - 1
                ' Per-subitem ForeColor is shown only when this is False.
                ListView6.Items(j).UseItemStyleForSubItems = False
                sWorkA(1) = ListView6.Items(j).SubItems(i + 3).Text & ""
                ' Non-empty cells, including the 外泊 label, are reset to black before the check may
                ' turn them red.
                If Len(sWorkA(1)) >= 1 Then ListView6.Items(j).SubItems(i + 3).ForeColor = Color.Black
                If sWorkA(1) = "外泊" Then sWorkA(1) = ""
                sWork1 = Split(sWorkA(1) & "////", "/")
                ' And binds tighter than Or, so the test is (A>=2 and B>=3) or A>=3 or C>=1.
                ' "2/3/0" and "0/0/1" count; "1/5/0" does not. Val of a missing part is 0.
                If Val(sWork1(0)) >= 2 And Val(sWork1(1)) >= 3 Or Val(sWork1(0)) >= 3 Or Val(sWork1(2)) >= 1 Then
                    intCount(1, i) = intCount(1, i) + 1
                    intCount(1, 32) = intCount(1, 32) + 1
                    ListView6.Items(j).SubItems(i + 3).ForeColor = Color.Red
                End If
                ' The label was blanked above, so such a day counts in neither row.
                If Len(sWorkA(1)) >= 1 Then
                    intCount(2, i) = intCount(2, i) + 1
                    intCount(2, 32) = intCount(2, 32) + 1
                End If
            Next j
            ' A day with no filled cells leaves its ratio blank instead of dividing by zero.
            If intCount(2, i) = 0 Then
                sngRito(i) = 0 : sZero(i) = "01"
            Else
                ' The Format string is converted back to Single under Option Strict Off; 3 of 8
                ' gives 37.5.
                sngRito(i) = Format(CSng(intCount(1, i)) / CSng(intCount(2, i)) * 100, "##0.0")
            End If
        Next i
        For i = 1 To 31
            ListView6.Items(0).SubItems(i + 3).Text = intCount(1, i)
        Next
        For i = 1 To 31
            ListView6.Items(1).SubItems(i + 3).Text = intCount(2, i)
        Next
        For i = 1 To 31
            If sZero(i) = "01" Then
                ListView6.Items(2).SubItems(i + 3).Text = ""
            Else
                ' The Single is shown without trailing zeros, so 50.0 shows as "50".
                ListView6.Items(2).SubItems(i + 3).Text = sngRito(i)
            End If
        Next
        ' Index 32 holds the whole-month sums, shown in column 35.
        ListView6.Items(0).SubItems(35).Text = intCount(1, 32)
        ListView6.Items(1).SubItems(35).Text = intCount(2, 32)
        If intCount(2, 32) >= 1 Then
            ListView6.Items(2).SubItems(35).Text = Format(CSng(intCount(1, 32)) / CSng(intCount(2, 32)) * 100, "##0.0")
        Else
            ListView6.Items(2).SubItems(35).Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Fills the eight-row block of each ward that Button30_Click built, from the patient rows
    ''' whose item text is that ward code (block 00 counts every patient): rows 02 to 04 as
    ''' CheckResult counts them, row 05 A>=2 and B>=3, row 06 A>=3, row 07 C>=1, per day and for
    ''' the month. Cells meeting the criteria are coloured red.
    ''' </summary>
    Public Sub CheckResultAll()
        Dim i, j, k, m, iRow, iTop As Integer : Dim sWork1() As String
        Dim intCount(5, 32) As Integer
        Dim sngRito(32) As Single
        Dim sZero(32) As String
        Dim sWorkA(10) As String
        Dim sHead(31) As String
        ' Same ward order as the blocks of Button30_Click.
        sHead(1) = "00"
        ' Entries 2 to 31 come from gstrByoCodeName; empty codes get no block, exactly as in
        ' Button30_Click.
        For i = 2 To 31
            sHead(i) = gstrByoCodeName(1, i - 1)
        Next
        iTop = 0
        ' Eight rows per non-empty code, so iTop is the index of the first patient row. Block 00
        ' always exists, so iTop is at least 8.
        For m = 1 To 31
            If Len(sHead(m)) >= 1 Then iTop = iTop + 8
        Next
        ' Needs at least one patient row below the blocks.
        k = ListView6.Items.Count : If k <= iTop Then Exit Sub
        ' iRow is the first row of the current ward's block and advances only for wards that have
        ' one.
        iRow = 0
        For m = 1 To 31
            If Len(sHead(m)) < 1 Then GoTo NextWard
            ' All five counters, including the month totals at index 32, restart for each ward.
            For i = 1 To 32
                For j = 1 To 5
                    intCount(j, i) = 0
                Next
                sngRito(i) = 0
                sZero(i) = "00"
            Next
            For i = 1 To 31
                For j = iTop To k - 1
                    ' The patient row's item text, set by Button30_Click to the ward code, decides
                    ' which wards count it.
                    If sHead(m) <> "00" And ListView6.Items(j).Text <> sHead(m) Then GoTo NextRow
                    sWorkA(1) = ListView6.Items(j).SubItems(i + 3).Text & ""
                    ' Block 00 visits every patient row, so it alone colours the cells.
                    If sHead(m) = "00" Then
                        ListView6.Items(j).UseItemStyleForSubItems = False
                        If Len(sWorkA(1)) >= 1 Then ListView6.Items(j).SubItems(i + 3).ForeColor = Color.Black
                    End If
                    If sWorkA(1) = "外泊" Then sWorkA(1) = ""
                    sWork1 = Split(sWorkA(1) & "////", "/")
                    ' Same combined test as in CheckResult; the three tests below count its parts
                    ' separately, so one cell can add to several of them.
                    If Val(sWork1(0)) >= 2 And Val(sWork1(1)) >= 3 Or Val(sWork1(0)) >= 3 Or Val(sWork1(2)) >= 1 Then
                        intCount(1, i) = intCount(1, i) + 1
                        intCount(1, 32) = intCount(1, 32) + 1
                        If sHead(m) = "00" Then ListView6.Items(j).SubItems(i + 3).ForeColor = Color.Red
                    End If
                    If Len(sWorkA(1)) >= 1 Then
                        intCount(2, i) = intCount(2, i) + 1
                        intCount(2, 32) = intCount(2, 32) + 1
                    End If
                    If Val(sWork1(0)) >= 2 And Val(sWork1(1)) >= 3 Then
                        intCount(3, i) = intCount(3, i) + 1
                        intCount(3, 32) = intCount(3, 32) + 1
                    End If
                    If Val(sWork1(0)) >= 3 Then
                        intCount(4, i) = intCount(4, i) + 1
                        intCount(4, 32) = intCount(4, 32) + 1
                    End If
                    If Val(sWork1(2)) >= 1 Then
                        intCount(5, i) = intCount(5, i) + 1
                        intCount(5, 32) = intCount(5, 32) + 1
                    End If
NextRow:
                Next j
                ' An empty day gets a blank ratio, as in CheckResult.
                If intCount(2, i) = 0 Then
                    sngRito(i) = 0 : sZero(i) = "01"
                Else
                    sngRito(i) = Format(CSng(intCount(1, i)) / CSng(intCount(2, i)) * 100, "##0.0")
                End If
            Next i
            ' Rows 02, 03, 05, 06 and 07 of the block take counts 1, 2, 3, 4 and 5.
            For i = 1 To 32
                ' At i = 32 this loop writes the month totals into column 35 of each count row.
                ListView6.Items(iRow + 1).SubItems(i + 3).Text = intCount(1, i)
                ListView6.Items(iRow + 2).SubItems(i + 3).Text = intCount(2, i)
                For j = 3 To 5
                    ListView6.Items(iRow + j + 1).SubItems(i + 3).Text = intCount(j, i)
                Next
            Next
            ' The ratio row, block offset 3, is not written by the loop above and is filled here.
            For i = 1 To 31
                If sZero(i) = "01" Then
                    ListView6.Items(iRow + 3).SubItems(i + 3).Text = ""
                Else
                    ListView6.Items(iRow + 3).SubItems(i + 3).Text = sngRito(i)
                End If
            Next
            If intCount(2, 32) >= 1 Then
                ListView6.Items(iRow + 3).SubItems(35).Text = Format(CSng(intCount(1, 32)) / CSng(intCount(2, 32)) * 100, "##0.0")
            Else
                ListView6.Items(iRow + 3).SubItems(35).Text = ""
            End If
            ' Offset 7, the 09 row, is left empty, and the next block starts eight rows further
            ' on.
            iRow = iRow + 8
NextWard:
        Next m
    End Sub

    ''' <summary>
    ''' Builds the ward layout read by CheckResultAll: one eight-row block per non-empty ward code,
    ''' then patient row i at index 8 × (number of blocks) + i. Day cells are filled as in
    ''' Button25_Click.
    ''' </summary>
    Public Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        Dim i, j, iRow, iCol, k, l, ii As Integer : Dim sWork1(), sWork2() As String
        Dim sWorkA(30) As String
        Dim sWorkH(10), sWorkK(10) As String
        Dim strCheck, strNow, strHp As String
        Dim sLine(2, 10), sHead(2, 31) As String
        ListView6.Visible = False
        ListView6.Items.Clear()
        For i = 1 To 31
            ListView6.Columns.Item(i + 3).Text = i
        Next i
        iRow = 0
        ' Block 00 is the all-wards block and comes first; the other codes and display names come
        ' from gstrByoCodeName rows 1 and 2.
        sHead(1, 1) = "00" : sHead(2, 1) = "全病棟"
        For i = 2 To 31
            sHead(1, i) = gstrByoCodeName(1, i - 1)
            sHead(2, i) = gstrByoCodeName(2, i - 1)
        Next

        With ListView6

            For i = 1 To 31
                ' An empty code means no block, so the block count and the first patient row
                ' depend on the gstrByoCodeName table.
                If Len(sHead(1, i)) < 1 Then GoTo NextWard
                ' SubItems(1) carries the ward code followed by the row number within its block,
                ' 01 to 07, with 09 for the last row.
                strCheck = sHead(1, i) & "01"
                .Items.Add("", iRow)
                .Items(iRow).SubItems.Add(strCheck)
                .Items(iRow).SubItems.Add("")
                .Items(iRow).SubItems.Add("【" & sHead(2, i) & "】")
                For ii = 1 To 32
                    .Items(iRow).SubItems.Add("")
                Next
                iRow = iRow + 1

                strCheck = sHead(1, i) & "02"
                .Items.Add("", iRow)
                .Items(iRow).SubItems.Add(strCheck)
                .Items(iRow).SubItems.Add("")
                .Items(iRow).SubItems.Add("該当人数")
                For ii = 1 To 32
                    .Items(iRow).SubItems.Add("")
                Next
                iRow = iRow + 1

                strCheck = sHead(1, i) & "03"
                .Items.Add("", iRow)
                .Items(iRow).SubItems.Add(strCheck)
                .Items(iRow).SubItems.Add("")
                .Items(iRow).SubItems.Add("在院人数")
                For ii = 1 To 32
                    .Items(iRow).SubItems.Add("")
                Next
                iRow = iRow + 1

                strCheck = sHead(1, i) & "04"
                .Items.Add("", iRow)
                .Items(iRow).SubItems.Add(strCheck)
                .Items(iRow).SubItems.Add("")
                .Items(iRow).SubItems.Add("比率")
                For ii = 1 To 32
                    .Items(iRow).SubItems.Add("")
                Next
                iRow = iRow + 1

                strCheck = sHead(1, i) & "05"
                .Items.Add("", iRow)
                .Items(iRow).SubItems.Add(strCheck)
                .Items(iRow).SubItems.Add("")
                .Items(iRow).SubItems.Add("A+B+C該当人数")
                For ii = 1 To 32
                    .Items(iRow).SubItems.Add("")
                Next
                iRow = iRow + 1

                strCheck = sHead(1, i) & "06"
                .Items.Add("", iRow)
                .Items(iRow).SubItems.Add(strCheck)
                .Items(iRow).SubItems.Add("")
                .Items(iRow).SubItems.Add("A該当人数")
                For ii = 1 To 32
                    .Items(iRow).SubItems.Add("")
                Next
                iRow = iRow + 1

                strCheck = sHead(1, i) & "07"
                .Items.Add("", iRow)
                .Items(iRow).SubItems.Add(strCheck)
                .Items(iRow).SubItems.Add("")
                .Items(iRow).SubItems.Add("C該当人数")
                For ii = 1 To 32
                    .Items(iRow).SubItems.Add("")
                Next
                iRow = iRow + 1

                ' The 09 row has no label, and CheckResultAll never writes to it.
                strCheck = sHead(1, i) & "09"
                .Items.Add("", iRow)
                .Items(iRow).SubItems.Add(strCheck)
                .Items(iRow).SubItems.Add("")
                .Items(iRow).SubItems.Add("")
                For ii = 1 To 32
                    .Items(iRow).SubItems.Add("")
                Next
                iRow = iRow + 1
NextWard:
            Next i
        End With
        ' With no patients, only the ward blocks are shown.
        k = ListView7.Items.Count : If k = 0 Then ListView6.Visible = True : Exit Sub
        strNow = Format(DateTimePicker4.Value, "yyyyMMdd")
        Using cn As New OleDbConnection
            Using cm As New OleDbCommand
                Using da As New OleDbDataAdapter
                    Dim ds As New DataSet
                    Dim dt As DataTable
                    Dim dr As DataRow
                    Dim strTableName = "T_NSDATA04"
                    cn.ConnectionString = gstrConnKangodoTRANS
                    For i = 0 To k - 1
                        strHp = ListView7.Items(i).SubItems(5).Text & ""
                        sWorkK(1) = ListView7.Items(i).SubItems(2).Text & ""
                        sWorkK(2) = ListView7.Items(i).SubItems(13).Text & ""
                        sWorkK(3) = ListView7.Items(i).SubItems(11).Text & ""
                        sWorkK(4) = ListView7.Items(i).SubItems(6).Text & ""
                        sWorkK(5) = ListView7.Items(i).SubItems(7).Text & ""

                        With ListView6
                            ' The item text is the patient's ward code (SubItems(11)), which
                            ' CheckResultAll matches against each block's code.
                            .Items.Add(sWorkK(3), iRow)
                            .Items(iRow).SubItems.Add(sWorkK(1) & sWorkK(5))
                            .Items(iRow).SubItems.Add(sWorkK(1))
                            .Items(iRow).SubItems.Add(sWorkK(4))
                            For ii = 1 To 32
                                .Items(iRow).SubItems.Add("")
                            Next
                        End With

                        ' A patient with an empty key keeps a blank row, so the rows stay aligned.
                        If Len(strHp) < 1 Then GoTo NextPatient
                        cm.Connection = cn
                        cm.CommandText = "SELECT * FROM T_NSDATA04 Where Kanja_ID = ? ORDER BY Kensa_Ymd DESC"
                        cm.Parameters.Clear()
                        cm.Parameters.AddWithValue("@Kanja_ID", strHp)
                        da.SelectCommand = cm
                        da.Fill(ds, strTableName)
                        dt = ds.Tables(strTableName)
                        For j = 0 To (dt.Rows.Count - 1)
                            dr = dt.Rows(j)
                            sWorkH(1) = dr("Kanja_NameA").ToString()
                            sWorkH(2) = dr("Kanja_NameK").ToString()
                            sWorkH(3) = dr("ZainFlg").ToString()
                            sWorkH(4) = dr("ATen").ToString()
                            sWorkH(5) = dr("BTen").ToString()
                            sWorkH(6) = dr("CTen").ToString()
                            sWorkH(10) = dr("Kensa_Ymd").ToString()
                            If GetLeftString(sWorkH(10), 6) <> GetLeftString(strNow, 6) Then GoTo NextRecord

                            For ii = 1 To 10
                                sLine(1, ii) = "" : sLine(2, ii) = ""
                            Next
                            sWork1 = Split(sWorkK(2) & "]]", "]")
                            For ii = 0 To sWork1.Length - 1
                                If Len(sWork1(ii)) < 18 Then GoTo NextPeriod
                                sWork2 = Split(sWork1(ii) & ",,,", ",")
                                If Len(sWork2(0)) < 1 Then GoTo NextPeriod
                                If sWork2(0) <> sWorkK(3) Then GoTo NextPeriod
                                For l = 1 To 10
                                    If Len(sLine(1, l)) = 0 Then
                                        sLine(1, l) = sWork2(1)
                                        sLine(2, l) = sWork2(2)
                                        Exit For
                                    End If
                                Next
NextPeriod:
                            Next
                            sWorkA(1) = "00"
                            For ii = 1 To 10
                                If Len(sLine(1, ii)) = 8 And Len(sLine(2, ii)) = 8 Then
                                    If sWorkH(10) >= sLine(1, ii) And sWorkH(10) <= sLine(2, ii) Then sWorkA(1) = "01"
                                End If
                            Next
                            If sWorkA(1) <> "01" Then GoTo NextRecord
                            iCol = Val(GetRightString(sWorkH(10), 2)) + 3
                            With ListView6
                                If sWorkH(3) = "1" Then
                                    .Items(iRow).SubItems(iCol).Text = "外泊"
                                Else
                                    .Items(iRow).SubItems(iCol).Text = sWorkH(4) & "/" & sWorkH(5) & "/" & sWorkH(6)
                                End If
                            End With
NextRecord:
                        Next j
                        dt.Clear()
NextPatient:
                        ' Advances on every path, keeping one row per ListView7 patient below the
                        ' blocks.
                        iRow = iRow + 1
                    Next i
                End Using
            End Using
        End Using
        ListView6.Visible = True
    End Sub
End Class
