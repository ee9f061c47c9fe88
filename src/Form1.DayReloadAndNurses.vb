' Loads one patient's nursing record for the date in DateTimePicker2 and for the day before it
' from T_NSDATA04, and writes the parsed entries into three ListViews (morning, afternoon and
' night) and into several text and combo boxes. Button39_Click does that load: it calls
' ClearCheckItems first, then fills the day's columns, then the previous day's columns, and
' afterwards calls SetSelectName, SetColor, SetToFrame and SetTaishou. Button10 and Button11 move
' the date by one day and re-run the search by clicking Button9. SetCmntToList1 fills ListBox1
' with stock comments for a category, and ListBox1_Click appends the chosen comment to the text
' box named by gstrTxtMode. SetNurse fills the recorder combo from M_Nurse, using the ward code it
' parses out of ComboBox1.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses where ListBox1_Click puts a clicked comment: "01" means TextBox1 and "07" means
    ''' TextBox7, and any other value makes the click do nothing.
    ''' </summary>
    Dim gstrTxtMode As String
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    '----------------------------------------------
    Private Sub Button39_Click(sender As System.Object, e As System.EventArgs) Handles Button39.Click
        ' Holds scratch values for the whole method: index 0 is the patient ID, 5 and 6 are the
        ' key and text of a time record, and 10 is the first-column text of the ListView row being
        ' compared.
        Dim strKanjaID() As String
        ' Holds the fields of the current database row: indices 1 to 6 are the packed record
        ' strings and 7 to 12 are the staff, count, stay-flag and nurse fields.
        Dim strXData() As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim intListCnt1 As Integer
        Dim intListCnt2 As Integer
        Dim intListCnt3 As Integer
        Dim strUpdYmd As String
        Dim strPrevYmd As String
        '----------------------------------------
        ReDim strKanjaID(20)
        ' Indices 0 to 20 are valid, which covers every index the method uses.
        ReDim strXData(20)
        '----------------------------------------
        Call ClearCheckItems()
        '----------------------------------------
        intListCnt1 = ListView1.Items.Count      '午前
        intListCnt2 = ListView2.Items.Count      '午後
        intListCnt3 = ListView3.Items.Count      '夜間
        '----------------------------------------
        strKanjaID(0) = TextBox27.Text & ""
        ' Both dates use the yyyyMMdd text form that Kensa_Ymd is matched against. AddDays handles
        ' month and year rollover, so on the first of a month strPrevYmd is the last day of the
        ' month before.
        strUpdYmd = Format(DateTimePicker2.Value, "yyyyMMdd")
        strPrevYmd = Format(DateTimePicker2.Value.AddDays(-1), "yyyyMMdd")
        '----------------------------------------
        ListView1.Columns.Item(7).Text = Format(DateTimePicker2.Value.AddDays(-1), "yyyy/MM/dd")
        ListView1.Columns.Item(9).Text = Format(DateTimePicker2.Value, "yyyy/MM/dd")
        ListView2.Columns.Item(7).Text = Format(DateTimePicker2.Value.AddDays(-1), "yyyy/MM/dd")
        ListView2.Columns.Item(9).Text = Format(DateTimePicker2.Value, "yyyy/MM/dd")
        ListView3.Columns.Item(7).Text = Format(DateTimePicker2.Value.AddDays(-1), "yyyy/MM/dd")
        ListView3.Columns.Item(9).Text = Format(DateTimePicker2.Value, "yyyy/MM/dd")
        '----------------------------------------
        If Len(strKanjaID(0)) = 0 Then
            Exit Sub
        End If
        '----------------------------------------
        j = 0 '初期処理をする
        Dim strBufW() As String
        Dim strBufS() As String
        Dim conn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim adp As OleDbDataAdapter
        Dim ds As DataSet
        Dim row As DataRow
        Dim table As DataTable
        Dim tableName As String
        '
        Try
            cmd = New OleDbCommand
            Try
                adp = New OleDbDataAdapter
                Try
                    ds = New DataSet
                    ' The same DataTable name is used for both queries, so both Fills target one
                    ' table in ds.
                    tableName = "T_NSDATA04"
                    conn.ConnectionString = gstrConnKangodoTRANS
                    For k = 1 To 12 Step 1
                        strXData(k) = ""
                    Next k
                    cmd.Connection = conn
                    ' OleDb binds "?" placeholders by position. The parameter names are only
                    ' labels, so the AddWithValue calls must stay in the same order as the
                    ' placeholders.
                    cmd.CommandText = "SELECT * FROM T_NSDATA04 " _
                                    & "Where Kanja_ID = ? " _
                                    & "And Kensa_Ymd = ?"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Kanja_ID", strKanjaID(0))
                    cmd.Parameters.AddWithValue("@Kensa_Ymd", strUpdYmd)
                    adp.SelectCommand = cmd
                    adp.Fill(ds, tableName)
                    table = ds.Tables(tableName)
                    ' Each matching row is applied in turn, and a later row overwrites the same
                    ' cells and boxes. When no row matches, nothing in the lists or boxes changes
                    ' for the selected day.
                    For i = 0 To table.Rows.Count - 1
                        row = table.Rows(i)
                        strXData(1) = row("KangoData01").ToString '午前内容
                        strXData(2) = row("KangoData02").ToString '午後内容
                        strXData(3) = row("KangoData03").ToString '夜間内容
                        strXData(4) = row("KangoData04").ToString '時刻組み合わせコメント
                        strXData(5) = row("KangoData05").ToString '時刻世話内容組み合わせコメント
                        strXData(6) = row("KangoData06").ToString '時刻世話内容組み合わせマーク
                        ' The ']' padding makes Split return more than 21 elements, so the loops
                        ' that read indices 0 to 20 never go past the array end. If the stored
                        ' text has fewer entries, the extra elements are empty and get skipped.
                        ' Entries beyond the 21st are ignored.
                        strXData(1) = strXData(1) & "]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]"
                        strXData(2) = strXData(2) & "]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]"
                        strXData(3) = strXData(3) & "]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]"
                        ' The time strings are split on "]_]", so they are padded with repeats of
                        ' that separator for the same reason as the content strings above.
                        strXData(4) = strXData(4) & "]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]"
                        strXData(5) = strXData(5) & "]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]"
                        strXData(6) = strXData(6) & "]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]"
                        '----------------------------------------
                        strXData(7) = row("ATen").ToString '日勤者担当
                        strXData(8) = row("BTen").ToString '準夜者担当
                        strXData(9) = row("CTen").ToString '深夜者担当
                        strXData(10) = row("ZerojiCnt").ToString '０時分単位
                        strXData(11) = row("ZainFlg").ToString '在院フラグ
                        strXData(12) = row("InputNurse").ToString '看護師名
                        '
                        TextBox23.Text = strXData(7) '日勤者担当
                        TextBox24.Text = strXData(8) '準夜者担当
                        TextBox25.Text = strXData(9) '深夜者担当
                        TextBox26.Text = strXData(10) '０時分単位
                        ' A stay flag of "1" shows 外泊 in ComboBox2. Any other value, including an
                        ' empty one, blanks the combo.
                        Select Case strXData(11) '在院フラグ
                            Case "1"
                                ComboBox2.Text = "外泊"
                            Case Else
                                ComboBox2.Text = ""
                        End Select
                        ' When CheckBox1 is ticked, the nurse name already in ComboBox3 is kept
                        ' and the stored name is not loaded.
                        If CheckBox1.Checked = False Then
                            ComboBox3.Text = strXData(12) '看護師名
                        End If
                        '記録事項(午前)
                        If intListCnt1 >= 1 Then
                            ' The morning content is a list of entries separated by ']', each in
                            ' the form "item,modifier". For example, "X1,2]Y3,1" gives the entries
                            ' "X1,2" and "Y3,1", and the row whose first column reads "X1" gets
                            ' "2" in subitem 10. Entries shorter than 3 characters, including the
                            ' padding, are skipped.
                            strBufW = Split(strXData(1), "]") '内容
                            For j = 0 To 20 Step 1
                                If Len(strBufW(j)) >= 3 Then
                                    ' Appending commas guarantees that strBufS(1) exists. An entry
                                    ' with no comma, such as "ABC", gives an empty modifier, and
                                    ' that empty value is still written to the matching row.
                                    strBufS = Split(strBufW(j) & ",,,,,", ",") '項目名+修飾子
                                    ' Every row is compared, so if several rows share the same
                                    ' first-column text, all of them are updated.
                                    For k = 0 To intListCnt1 - 1
                                        strKanjaID(10) = ListView1.Items.Item(k).SubItems(0).Text & ""
                                        If strKanjaID(10) = strBufS(0) Then
                                            ListView1.Items.Item(k).SubItems(10).Text = strBufS(1)
                                        Else
                                        End If
                                    Next
                                Else
                                End If
                            Next j
                            '時間記録
                            strBufW = Split(strXData(4), "]_]") '時刻内容(年月日は組み合わせなし)
                            For j = 0 To 20 Step 1
                                If Len(strBufW(j)) >= 4 Then
                                    strKanjaID(5) = GetLeftString(strBufW(j), 4)
                                    ' The spaces appended here are removed again by the Trim on
                                    ' the next line, so a record that is exactly 4 characters long
                                    ' writes an empty value.
                                    strKanjaID(6) = Mid(strBufW(j) & "      ", 5)
                                    strKanjaID(6) = Trim(strKanjaID(6))
                                    For k = 0 To intListCnt1 - 1
                                        strKanjaID(10) = ListView1.Items.Item(k).SubItems(0).Text & ""
                                        If strKanjaID(10) = strKanjaID(5) Then
                                            ' Subitem 12 holds the selected day's time text for
                                            ' the matched row.
                                            ListView1.Items.Item(k).SubItems(12).Text = strKanjaID(6)
                                        Else
                                        End If
                                    Next
                                Else
                                End If
                            Next j
                        End If
                        '記録事項(午後)
                        If intListCnt2 >= 1 Then
                            ' The afternoon list uses the same entry format as the morning list,
                            ' read from KangoData02 into ListView2.
                            strBufW = Split(strXData(2), "]") '内容
                            For j = 0 To 20 Step 1
                                If Len(strBufW(j)) >= 3 Then
                                    strBufS = Split(strBufW(j) & ",,,,,", ",") '項目名+修飾子
                                    For k = 0 To intListCnt2 - 1
                                        strKanjaID(10) = ListView2.Items.Item(k).SubItems(0).Text & ""
                                        If strKanjaID(10) = strBufS(0) Then
                                            ListView2.Items.Item(k).SubItems(10).Text = strBufS(1)
                                        Else
                                        End If
                                    Next
                                Else
                                End If
                            Next j
                            '時間記録
                            strBufW = Split(strXData(5), "]_]") '時刻内容(年月日は組み合わせなし)
                            For j = 0 To 20 Step 1
                                If Len(strBufW(j)) >= 4 Then
                                    strKanjaID(5) = GetLeftString(strBufW(j), 4)
                                    strKanjaID(6) = Mid(strBufW(j) & "      ", 5)
                                    strKanjaID(6) = Trim(strKanjaID(6))
                                    For k = 0 To intListCnt2 - 1
                                        strKanjaID(10) = ListView2.Items.Item(k).SubItems(0).Text & ""
                                        If strKanjaID(10) = strKanjaID(5) Then
                                            ListView2.Items.Item(k).SubItems(12).Text = strKanjaID(6)
                                        Else
                                        End If
                                    Next
                                Else
                                End If
                            Next j
                        End If
                        '記録事項(夜間)
                        If intListCnt3 >= 1 Then
                            ' The night list uses the same format, read from KangoData03 into
                            ' ListView3.
                            strBufW = Split(strXData(3), "]") '内容
                            For j = 0 To 20 Step 1
                                If Len(strBufW(j)) >= 3 Then
                                    strBufS = Split(strBufW(j) & ",,,,,", ",") '項目名+修飾子
                                    For k = 0 To intListCnt3 - 1
                                        strKanjaID(10) = ListView3.Items.Item(k).SubItems(0).Text & ""
                                        If strKanjaID(10) = strBufS(0) Then
                                            ListView3.Items.Item(k).SubItems(10).Text = strBufS(1)
                                        Else
                                        End If
                                    Next
                                Else
                                End If
                            Next j
                            '時間記録
                            strBufW = Split(strXData(6), "]_]") '時刻内容(年月日は組み合わせなし)
                            For j = 0 To 20 Step 1
                                If Len(strBufW(j)) >= 4 Then
                                    strKanjaID(5) = GetLeftString(strBufW(j), 4)
                                    strKanjaID(6) = Mid(strBufW(j) & "      ", 5)
                                    strKanjaID(6) = Trim(strKanjaID(6))
                                    For k = 0 To intListCnt3 - 1
                                        strKanjaID(10) = ListView3.Items.Item(k).SubItems(0).Text & ""
                                        If strKanjaID(10) = strKanjaID(5) Then
                                            ListView3.Items.Item(k).SubItems(12).Text = strKanjaID(6)
                                        Else
                                        End If
                                    Next
                                Else
                                End If
                            Next j
                        End If
                    Next i
                    '-------------------------------------------------
                    table.Clear()
                    ' Only the six packed strings are reset, because the previous-day pass does
                    ' not read the staff fields.
                    For k = 1 To 6 Step 1
                        strXData(k) = ""
                    Next k
                    ' The command object is reused, and Parameters.Clear below is required.
                    ' Without it, four parameters would be bound to the two placeholders, and the
                    ' first two (with the selected date) would still be the ones used.
                    cmd.Connection = conn
                    cmd.CommandText = "SELECT * FROM T_NSDATA04 " _
                                    & "Where Kanja_ID = ? " _
                                    & "And Kensa_Ymd = ?"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Kanja_ID", strKanjaID(0))
                    ' This second query differs from the first only in its date, which here is the
                    ' day before the picker's date.
                    cmd.Parameters.AddWithValue("@Kensa_Ymd", strPrevYmd)
                    adp.SelectCommand = cmd
                    adp.Fill(ds, tableName)
                    table = ds.Tables(tableName)
                    '-------------------------------------------------
                    For i = 0 To table.Rows.Count - 1
                        row = table.Rows(i)
                        strXData(1) = row("KangoData01").ToString '午前内容
                        strXData(2) = row("KangoData02").ToString '午後内容
                        strXData(3) = row("KangoData03").ToString '夜間内容
                        strXData(4) = row("KangoData04").ToString '時刻組み合わせコメント
                        strXData(5) = row("KangoData05").ToString '時刻世話内容組み合わせコメント
                        strXData(6) = row("KangoData06").ToString '時刻世話内容組み合わせマーク
                        strXData(1) = strXData(1) & "]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]"
                        strXData(2) = strXData(2) & "]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]"
                        strXData(3) = strXData(3) & "]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]"
                        strXData(4) = strXData(4) & "]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]"
                        strXData(5) = strXData(5) & "]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]"
                        strXData(6) = strXData(6) & "]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]"
                        '記録事項(午前)
                        If intListCnt1 >= 1 Then
                            strBufW = Split(strXData(1), "]") '内容
                            For j = 0 To 20 Step 1
                                If Len(strBufW(j)) >= 3 Then
                                    strBufS = Split(strBufW(j) & ",,,,,", ",") '項目名+修飾子
                                    For k = 0 To intListCnt1 - 1
                                        strKanjaID(10) = ListView1.Items.Item(k).SubItems(0).Text & ""
                                        If strKanjaID(10) = strBufS(0) Then
                                            ' Subitem 8 holds the previous day's modifier for the
                                            ' matched row, under the column headed with that date.
                                            ListView1.Items.Item(k).SubItems(8).Text = strBufS(1)
                                        Else
                                        End If
                                    Next
                                Else
                                End If
                            Next j
                            '時間記録
                            strBufW = Split(strXData(4), "]_]") '時刻内容(年月日は組み合わせなし)
                            For j = 0 To 20 Step 1
                                If Len(strBufW(j)) >= 4 Then
                                    strKanjaID(5) = GetLeftString(strBufW(j), 4)
                                    strKanjaID(6) = Mid(strBufW(j) & "      ", 5)
                                    strKanjaID(6) = Trim(strKanjaID(6))
                                    For k = 0 To intListCnt1 - 1
                                        strKanjaID(10) = ListView1.Items.Item(k).SubItems(0).Text & ""
                                        If strKanjaID(10) = strKanjaID(5) Then
                                            ' Subitem 11 holds the previous day's time text.
                                            ListView1.Items.Item(k).SubItems(11).Text = strKanjaID(6)
                                        Else
                                        End If
                                    Next
                                Else
                                End If
                            Next j
                        End If
                        '記録事項(午後)
                        If intListCnt2 >= 1 Then
                            ' This is the afternoon list for the previous day: same parsing,
                            ' written to subitems 8 and 11 of ListView2.
                            strBufW = Split(strXData(2), "]") '内容
                            For j = 0 To 20 Step 1
                                If Len(strBufW(j)) >= 3 Then
                                    strBufS = Split(strBufW(j) & ",,,,,", ",") '項目名+修飾子
                                    For k = 0 To intListCnt2 - 1
                                        strKanjaID(10) = ListView2.Items.Item(k).SubItems(0).Text & ""
                                        If strKanjaID(10) = strBufS(0) Then
                                            ListView2.Items.Item(k).SubItems(8).Text = strBufS(1)
                                        Else
                                        End If
                                    Next
                                Else
                                End If
                            Next j
                            '時間記録
                            strBufW = Split(strXData(5), "]_]") '時刻内容(年月日は組み合わせなし)
                            For j = 0 To 20 Step 1
                                If Len(strBufW(j)) >= 4 Then
                                    strKanjaID(5) = GetLeftString(strBufW(j), 4)
                                    strKanjaID(6) = Mid(strBufW(j) & "      ", 5)
                                    strKanjaID(6) = Trim(strKanjaID(6))
                                    For k = 0 To intListCnt2 - 1
                                        strKanjaID(10) = ListView2.Items.Item(k).SubItems(0).Text & ""
                                        If strKanjaID(10) = strKanjaID(5) Then
                                            ListView2.Items.Item(k).SubItems(11).Text = strKanjaID(6)
                                        Else
                                        End If
                                    Next
                                Else
                                End If
                            Next j
                        End If
                        '記録事項(夜間)
                        If intListCnt3 >= 1 Then
                            ' This is the night list for the previous day: same parsing, written
                            ' to subitems 8 and 11 of ListView3.
                            strBufW = Split(strXData(3), "]") '内容
                            For j = 0 To 20 Step 1
                                If Len(strBufW(j)) >= 3 Then
                                    strBufS = Split(strBufW(j) & ",,,,,", ",") '項目名+修飾子
                                    For k = 0 To intListCnt3 - 1
                                        strKanjaID(10) = ListView3.Items.Item(k).SubItems(0).Text & ""
                                        If strKanjaID(10) = strBufS(0) Then
                                            ListView3.Items.Item(k).SubItems(8).Text = strBufS(1)
                                        Else
                                        End If
                                    Next
                                Else
                                End If
                            Next j
                            '時間記録
                            strBufW = Split(strXData(6), "]_]") '時刻内容(年月日は組み合わせなし)
                            For j = 0 To 20 Step 1
                                If Len(strBufW(j)) >= 4 Then
                                    strKanjaID(5) = GetLeftString(strBufW(j), 4)
                                    strKanjaID(6) = Mid(strBufW(j) & "      ", 5)
                                    strKanjaID(6) = Trim(strKanjaID(6))
                                    For k = 0 To intListCnt3 - 1
                                        strKanjaID(10) = ListView3.Items.Item(k).SubItems(0).Text & ""
                                        If strKanjaID(10) = strKanjaID(5) Then
                                            ListView3.Items.Item(k).SubItems(11).Text = strKanjaID(6)
                                        Else
                                        End If
                                    Next
                                Else
                                End If
                            Next j
                        End If
                    Next i
                Finally
                    If adp IsNot Nothing Then
                        adp.Dispose()
                    End If
                End Try
            Finally
                If cmd IsNot Nothing Then
                    cmd.Dispose()
                End If
            End Try
        Finally
            If conn IsNot Nothing Then
                conn.Dispose()
            End If
        End Try
        '
        Call SetSelectName()
        '
        Call SetColor() '色ＳＥＴ
        '
        Call SetToFrame()
        '
        Call SetTaishou()
        '
    End Sub
    '----------------------------------------------
    '    処理区分（画面を検索） 
    '----------------------------------------------
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        ' Moves the picker back one day and re-runs the search through Button9. Setting Value
        ' below the picker's MinDate raises an ArgumentOutOfRangeException.
        DateTimePicker2.Value = DateTimePicker2.Value.AddDays(-1)
        '-----------------------------
        Call Button9.PerformClick() '画面を検索
        '-----------------------------
    End Sub
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        ' Moves the picker forward one day and searches again. Setting Value past MaxDate raises
        ' an exception in the same way.
        DateTimePicker2.Value = DateTimePicker2.Value.AddDays(1)
        '-----------------------------
        Call Button9.PerformClick() '画面を検索
        '-----------------------------
    End Sub
    '----------------------------------------------
    Public Sub SetCmntToList1(ByVal pstrCode As String)
        ' Fills ListBox1 with the CmntMemo text of every T_CmntMemo row whose Ctg equals pstrCode,
        ' sorted by DispOrder, using the master connection string. An unmatched code leaves the
        ' list empty.
        Dim strBufW() As String
        Dim strCtg As String
        Dim Index As Integer
        Dim conn As New OleDbConnection
        Dim cmd As OleDbCommand
        Dim adp As OleDbDataAdapter
        Dim ds As DataSet
        Dim row As DataRow
        Dim table As DataTable
        Dim tableName As String
        '
        ReDim strBufW(10)
        '
        strCtg = pstrCode
        ' The list is cleared before the query. If the query fails, the list is left empty and the
        ' error reaches the caller.
        ListBox1.Items.Clear()
        Try
            cmd = New OleDbCommand
            Try
                adp = New OleDbDataAdapter
                Try
                    ds = New DataSet
                    tableName = "T_CmntMemo"
                    conn.ConnectionString = gstrConnKangodoMASTER
                    cmd.Connection = conn
                    ' Only the fixed table name is concatenated into the SQL. The category value
                    ' is passed as a parameter.
                    cmd.CommandText = "SELECT * from " & tableName _
                                    & " WHERE Ctg = ?" _
                                    & " ORDER BY DispOrder"
                    cmd.Parameters.AddWithValue("@Ctg", strCtg)
                    adp.SelectCommand = cmd
                    adp.Fill(ds, tableName)
                    table = ds.Tables(tableName)
                    For Index = 0 To table.Rows.Count - 1 Step 1
                        row = table.Rows(Index)
                        strBufW(1) = row("CmntMemo").ToString 'ｺﾒﾝﾄ
                        '
                        ListBox1.Items.Add(strBufW(1))
                    Next Index
                Finally
                    If adp IsNot Nothing Then
                        adp.Dispose()
                    End If
                End Try
            Finally
                If cmd IsNot Nothing Then
                    cmd.Dispose()
                End If
            End Try
        Finally
            If conn IsNot Nothing Then
                conn.Dispose()
            End If
        End Try
    End Sub
    '----------------------------------------------
    Private Sub ListBox1_Click(sender As System.Object, e As System.EventArgs) Handles ListBox1.Click
        ' Adds the clicked comment to the target text box. If the box is empty, the comment
        ' replaces the empty text. Otherwise it goes on a new line, so a box holding "a" becomes
        ' "a", a line break, then "b" when "b" is clicked. With no item selected, ListBox1.Text is
        ' empty, so a non-empty box just gains a blank line.
        Dim strBufW() As String
        '--------------------------------------
        ReDim strBufW(10)
        '------------------------------------------
        Select Case gstrTxtMode
            ' TextBox1 is the target when gstrTxtMode is "01".
            Case "01"
                strBufW(1) = TextBox1.Text & ""
                If Len(strBufW(1)) = 0 Then
                    TextBox1.Text = ListBox1.Text & ""
                Else
                    TextBox1.Text = strBufW(1) & vbNewLine & ListBox1.Text & ""
                End If
            ' TextBox7 is the target when gstrTxtMode is "07".
            Case "07"
                strBufW(1) = TextBox7.Text & ""
                If Len(strBufW(1)) = 0 Then
                    TextBox7.Text = ListBox1.Text & ""
                Else
                    TextBox7.Text = strBufW(1) & vbNewLine & ListBox1.Text & ""
                End If
        End Select
        '------------------------------------------
    End Sub
    '----------------------------------------------
    '   記録担当者を入れる
    '----------------------------------------------
    Public Sub SetNurse()
        ' Fills ComboBox3 with the nurse names (Operator_NameK) of the ward chosen in ComboBox1,
        ' sorted by DispOrder. The names are read from M_Nurse through the TRANS connection
        ' string, not the master one.
        Dim strBufW() As String
        Dim strWardCode As String
        Dim Index As Integer
        Dim intPos As Integer
        '-----------------------------------------
        ReDim strBufW(10)
        '-------------------------------------------------
        strBufW(10) = ComboBox1.Text & ""
        If Len(strBufW(10)) = 0 Then
            Exit Sub
        End If
        '------------------------------------------
        strWardCode = ""
        ' The ward code is the text before the first ']' with '[' removed. For example, "[12]Ward"
        ' gives intPos 4, so the left 3 characters are "[12" and the code is "12". A ']' at
        ' position 1 or 2, or no ']' at all, leaves the code empty.
        intPos = InStr(strBufW(10), "]")
        If intPos >= 3 Then
            strWardCode = GetLeftString(strBufW(10), intPos - 1)
            strWardCode = Replace(strWardCode, "[", "")
        Else
        End If
        ' An empty code, such as from "[]x", also ends the method before ComboBox3 is cleared, so
        ' its old items stay.
        If Len(strWardCode) = 0 Then
            Exit Sub
        End If
        '------------------------------------------
        ComboBox3.Items.Clear()
        '------------------------------------------
        'SELECT
        Dim conn As New OleDbConnection
        ' The database access follows the same Try/Finally disposal pattern as the record load.
        ' Fill opens and closes the connection itself.
        Dim cmd As OleDbCommand
        Dim adp As OleDbDataAdapter
        Dim ds As DataSet
        Dim row As DataRow
        Dim table As DataTable
        Dim tableName As String
        Try
            cmd = New OleDbCommand
            Try
                adp = New OleDbDataAdapter
                Try
                    ds = New DataSet
                    tableName = "M_Nurse"
                    conn.ConnectionString = gstrConnKangodoTRANS
                    cmd.Connection = conn
                    cmd.CommandText = "SELECT * from " & tableName _
                                    & " WHERE ByoutouCode = ?" _
                                    & " ORDER BY DispOrder"
                    ' The ward code is passed as a parameter, so characters in ComboBox1's text
                    ' cannot alter the SQL.
                    cmd.Parameters.AddWithValue("@ByoutouCode", strWardCode)
                    adp.SelectCommand = cmd
                    adp.Fill(ds, tableName)
                    table = ds.Tables(tableName)
                    ' Names are added in query order, so the combo follows DispOrder, and a ward
                    ' with no rows leaves the combo empty.
                    For Index = 0 To table.Rows.Count - 1 Step 1
                        row = table.Rows(Index)
                        strBufW(1) = row("Operator_NameK").ToString '氏名
                        ComboBox3.Items.Add(strBufW(1)) '記録担当者
                    Next Index
                Finally
                    If adp IsNot Nothing Then
                        adp.Dispose()
                    End If
                End Try
            Finally
                If cmd IsNot Nothing Then
                    cmd.Dispose()
                End If
            End Try
        Finally
            If conn IsNot Nothing Then
                conn.Dispose()
            End If
        End Try
    End Sub
    '----------------------------------------------
    '----------------------------------------------
End Class
