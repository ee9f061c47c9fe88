' Loads one patient's stored nursing data for the date in DateTimePicker2 and for the day before,
' and shows it in three ListViews and a set of score, stay and recorder controls. Button9_Click
' first calls ClearCheckItems so that nothing from an earlier patient or date remains. It then
' reads T_NSDATA04 twice through one connection, command and adapter. The selected day's record
' fills columns 10 and 12 and the single-value controls, and the previous day's record fills
' columns 8 and 11. Each list row is matched to stored entries by the code in its column 0, and
' CheckBox1 decides in both methods whether ComboBox3 is kept or replaced.
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Supplies the evaluation date: its value and the day before it drive both queries and the
    ''' headers of columns 7 and 9.
    ''' </summary>
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Shows the stay status: "外泊" when the stored ZainFlg is exactly "1", and empty otherwise.
    ''' </summary>
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' When checked, ComboBox3 is neither cleared by ClearCheckItems nor overwritten with the
    ''' stored InputNurse, so a recorder chosen by hand survives a reload.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shows the recorder, taken from the InputNurse field of the selected day's record unless
    ''' CheckBox1 is checked.
    ''' </summary>
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Fills each list row's columns 8 and 11 with the previous day's values and columns 10 and 12
    ''' with the selected day's values, matched on column 0. If several records come back for one
    ''' date, each is applied in turn, so the last one's scores win, while a list cell changes only
    ''' for codes that record contains.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        '看護必要度Ⅱの取得

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim m As Integer
        Dim n As Integer
        Dim p As Integer
        Dim InpDat1(20) As String
        Dim InpDat2(20) As String

        'URLチェックボックスのクリア（flgからプロパティに修正

        Call ClearCheckItems()

        ' Row counts are taken once before any query; a list with no rows skips its whole parsing
        ' block below for both dates.
        m = ListView1.Items.Count
        n = ListView2.Items.Count
        p = ListView3.Items.Count
        '入力チェック

        Dim StrKanjaID As String = TextBox27.Text & ""

        ' Kensa_Ymd is compared with these eight-digit text keys. AddDays(-1) makes the
        ' previous-day key roll correctly across month and year ends, for example the first of a
        ' month gives the last day of the month before.
        Dim strYmd As String = Format$(DateTimePicker2.Value, "yyyyMMdd")
        Dim strYmdBefore As String = Format$(DateTimePicker2.Value.AddDays(-1), "yyyyMMdd")

        'ヘッダー部

        ListView1.Columns(7).Text = Format$(DateTimePicker2.Value.AddDays(-1), "yyyy/MM/dd")
        ' The headers are written before the empty-ID check, so they show the new dates even when
        ' nothing is loaded.
        ListView1.Columns(9).Text = Format$(DateTimePicker2.Value, "yyyy/MM/dd")

        ListView2.Columns(7).Text = Format$(DateTimePicker2.Value.AddDays(-1), "yyyy/MM/dd")
        ListView2.Columns(9).Text = Format$(DateTimePicker2.Value, "yyyy/MM/dd")

        ListView3.Columns(7).Text = Format$(DateTimePicker2.Value.AddDays(-1), "yyyy/MM/dd")
        ListView3.Columns(9).Text = Format$(DateTimePicker2.Value, "yyyy/MM/dd")

        ' With no patient ID the method stops here, after the lists have been cleared and dated,
        ' and the four Set calls at the end do not run.
        If Len(StrKanjaID) = 0 Then
            Exit Sub
        End If

        '患者データの検索用キーが無い時はエラーとしてセットする


        Dim strBufW() As String
        Dim strBufS() As String
        Dim strZainFlg As String

        '********   T_NSDATA04   *********

        Dim datasetNursingJudgment1 As DataSet
        Dim rowNursingJudgment1 As DataRow
        Dim tableNursingJudgment1 As DataTable
        Dim strTable1 As String

        ' The Using blocks dispose the connection, command and adapter even if a query throws. The
        ' connection is never opened in this code: Fill opens a closed connection itself and
        ' closes it again when done.
        Using connect1 As New OleDb.OleDbConnection
            Using command1 As New OleDb.OleDbCommand
                Using adapter1 As New OleDb.OleDbDataAdapter

                    datasetNursingJudgment1 = New DataSet

                    strTable1 = "T_NSDATA04"

                    connect1.ConnectionString = gstrConnKangodoTRANS

                    For i = 1 To 12
                        InpDat1(i) = ""
                    Next

                    command1.Connection = connect1
                    ' OleDb binds ? placeholders by position, not by name, so the parameters must
                    ' be added in the order Kanja_ID, then Kensa_Ymd.
                    command1.CommandText = "SELECT * FROM T_NSDATA04 Where Kanja_ID = ? And Kensa_Ymd = ?"
                    command1.Parameters.AddWithValue("@Kanja_ID", StrKanjaID)
                    command1.Parameters.AddWithValue("@Kensa_Ymd", strYmd)

                    adapter1.SelectCommand = command1
                    ' The first Fill creates a table named T_NSDATA04 in the dataset. When no
                    ' record matches it holds zero rows, the loop below does not run, and the
                    ' controls stay as ClearCheckItems left them.
                    adapter1.Fill(datasetNursingJudgment1, strTable1)

                    tableNursingJudgment1 = datasetNursingJudgment1.Tables(strTable1)
                    For j = 0 To tableNursingJudgment1.Rows.Count - 1

                        rowNursingJudgment1 = tableNursingJudgment1.Rows(j)

                        ' KangoData01 to 03 hold "code,value" entries separated by "]".
                        ' KangoData04 to 06 hold entries separated by "]_]", where the code is
                        ' followed directly by its value.
                        InpDat1(1) = rowNursingJudgment1.Item("KangoData01").ToString()
                        InpDat1(2) = rowNursingJudgment1.Item("KangoData02").ToString()
                        InpDat1(3) = rowNursingJudgment1.Item("KangoData03").ToString()
                        InpDat1(4) = rowNursingJudgment1.Item("KangoData04").ToString()
                        InpDat1(5) = rowNursingJudgment1.Item("KangoData05").ToString()
                        InpDat1(6) = rowNursingJudgment1.Item("KangoData06").ToString()
                        ' Trailing "]" separators make Split return well over 21 pieces, so
                        ' strBufW(0) to strBufW(20) exist even when the column is empty or holds few
                        ' entries. The empty pieces this adds fail the length test below and are
                        ' skipped.
                        InpDat1(1) = InpDat1(1) + "]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]"
                        InpDat1(2) = InpDat1(2) + "]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]"
                        InpDat1(3) = InpDat1(3) + "]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]"
                        ' This padding is for the "]_]" split what the "]" padding above is for
                        ' the "]" split: enough trailing separators that strBufW(0) to strBufW(20)
                        ' exist after splitting.
                        InpDat1(4) = InpDat1(4) + "]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]"
                        InpDat1(5) = InpDat1(5) + "]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]"
                        InpDat1(6) = InpDat1(6) + "]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]"

                        ' ATen, BTen, CTen and ZerojiCnt are shown as the stored text, with no
                        ' number conversion or range check here.
                        InpDat1(7) = rowNursingJudgment1.Item("ATen").ToString()
                        InpDat1(8) = rowNursingJudgment1.Item("BTen").ToString()
                        InpDat1(9) = rowNursingJudgment1.Item("CTen").ToString()
                        InpDat1(10) = rowNursingJudgment1.Item("ZerojiCnt").ToString()
                        InpDat1(11) = rowNursingJudgment1.Item("ZainFlg").ToString()
                        InpDat1(12) = rowNursingJudgment1.Item("InputNurse").ToString()
                        'InpDat1(7)
                        TextBox23.Text = InpDat1(7)
                        'InpDat1(8)
                        TextBox24.Text = InpDat1(8)
                        'InpDat1(9)
                        TextBox25.Text = InpDat1(9)
                        'InpDat1(10)
                        TextBox26.Text = InpDat1(10)

                        '在宅チェック
                        strZainFlg = InpDat1(11)
                        ' Only the exact text "1" selects "外泊". Any other value, including an
                        ' empty or null field, blanks the box.
                        Select Case strZainFlg

                            Case "1"
                                ComboBox2.Text = "外泊"

                            Case Else
                                ComboBox2.Text = ""

                        End Select

                        '****** InpDat1(12)「入力看護職員」サマリーの【記録者】へセット */
                        If CheckBox1.Checked = True Then
                        Else
                            ComboBox3.Text = InpDat1(12)
                        End If

                        ' Each list is fed only by its own pair of columns: ListView1 by
                        ' KangoData01 and 04, ListView2 by 02 and 05, and ListView3 by 03 and 06.
                        If m >= 1 Then

                            'InpDat1(1)の変換（1件ずつ分割して　個別に編集して追加してゆく)

                            strBufW = Split(InpDat1(1), "]")

                            ' Only the first 21 pieces are examined. Entries after the 21st in a
                            ' column are not shown.
                            For i = 0 To 20

                                ' Pieces shorter than three characters are skipped. These include
                                ' the empty pieces produced by the padding.
                                If Len(strBufW(i)) >= 3 Then

                                    ' Appending commas makes sure strBufS(1) exists. Example: "X12"
                                    ' becomes "X12,,,,,", giving key "X12" and an empty value,
                                    ' while "X12,1" gives key "X12" and value "1".
                                    strBufS = Split(strBufW(i) + ",,,,,", ",")

                                    ' Every row whose column 0 equals the key is updated, so
                                    ' duplicate codes in the list all receive the value. A key
                                    ' repeated in the data leaves the later entry's value, and a
                                    ' key with no matching row is ignored.
                                    For k = 0 To m - 1
                                        InpDat2(10) = ListView1.Items(k).SubItems.Item(0).Text & ""

                                        If InpDat2(10) = strBufS(0) Then
                                            ' Column 10 receives the selected day's value from the
                                            ' comma-separated entries.
                                            ListView1.Items(k).SubItems(10).Text = strBufS(1)
                                        End If

                                    Next
                                End If

                            Next

                            'InpDat1(4)の変換（1件ずつ分割して　個別に編集して追加してゆく)

                            strBufW = Split(InpDat1(4), "]_]")

                            For i = 0 To 20

                                ' An entry needs at least four characters because the code
                                ' compared below is taken from its left four characters.
                                If Len(strBufW(i)) >= 4 Then

                                    ' GetLeftString(strBufW(i), 4) supplies the code that is compared
                                    ' with column 0 below.
                                    InpDat2(5) = GetLeftString(strBufW(i), 4)
                                    ' The value is everything from the fifth character on, with
                                    ' surrounding spaces trimmed. For "A001 2" the value is "2",
                                    ' and a four-character entry gives an empty value. The added
                                    ' spaces keep the Mid start position inside the string.
                                    InpDat2(6) = Mid((strBufW(i) + "      "), 5)
                                    InpDat2(6) = Trim(InpDat2(6))

                                    For k = 0 To m - 1

                                        InpDat2(10) = ListView1.Items(k).SubItems.Item(0).Text & ""
                                        If InpDat2(10) = InpDat2(5) Then
                                            ' Column 12 receives the selected day's value from the
                                            ' "]_]" entries.
                                            ListView1.Items(k).SubItems(12).Text = InpDat2(6)
                                        End If
                                    Next
                                End If

                            Next

                        End If

                        ' These are the same two passes as for ListView1, fed from KangoData02 and
                        ' 05 and writing columns 10 and 12 of ListView2.
                        If n >= 1 Then

                            'InpDat1(2)の変換（1件ずつ分割して　個別に編集して追加してゆく)

                            strBufW = Split(InpDat1(2), "]")

                            For i = 0 To 20

                                If Len(strBufW(i)) >= 3 Then

                                    strBufS = Split(strBufW(i) + ",,,,,", ",")

                                    For k = 0 To n - 1

                                        InpDat2(10) = ListView2.Items(k).SubItems.Item(0).Text & ""

                                        If InpDat2(10) = strBufS(0) Then
                                            ListView2.Items(k).SubItems(10).Text = strBufS(1)
                                        End If
                                    Next
                                End If
                            Next

                            'InpDat1(5)の変換（1件ずつ分割して　個別に編集して追加してゆく)

                            strBufW = Split(InpDat1(5), "]_]")

                            For i = 0 To 20

                                If Len(strBufW(i)) >= 4 Then

                                    InpDat2(5) = GetLeftString(strBufW(i), 4)
                                    InpDat2(6) = Mid((strBufW(i) + "      "), 5)
                                    InpDat2(6) = Trim(InpDat2(6))

                                    For k = 0 To n - 1

                                        InpDat2(10) = ListView2.Items(k).SubItems.Item(0).Text & ""
                                        If InpDat2(10) = InpDat2(5) Then
                                            ListView2.Items(k).SubItems(12).Text = InpDat2(6)
                                        End If
                                    Next
                                End If

                            Next

                        End If

                        ' These are the same two passes again, fed from KangoData03 and 06 and
                        ' writing columns 10 and 12 of ListView3.
                        If p >= 1 Then

                            'InpDat1(3)の変換（1件ずつ分割して　個別に編集して追加してゆく)

                            strBufW = Split(InpDat1(3), "]")

                            For i = 0 To 20

                                If Len(strBufW(i)) >= 3 Then

                                    strBufS = Split(strBufW(i) + ",,,,,", ",")

                                    For k = 0 To p - 1

                                        InpDat2(10) = ListView3.Items(k).SubItems.Item(0).Text & ""

                                        If InpDat2(10) = strBufS(0) Then
                                            ListView3.Items(k).SubItems(10).Text = strBufS(1)
                                        End If

                                    Next
                                End If

                            Next

                            'InpDat1(6)の変換（1件ずつ分割して　個別に編集して追加してゆく)

                            strBufW = Split(InpDat1(6), "]_]")

                            For i = 0 To 20

                                If Len(strBufW(i)) >= 4 Then

                                    InpDat2(5) = GetLeftString(strBufW(i), 4)
                                    InpDat2(6) = Mid((strBufW(i) + "      "), 5)
                                    InpDat2(6) = Trim(InpDat2(6))

                                    For k = 0 To p - 1

                                        InpDat2(10) = ListView3.Items(k).SubItems.Item(0).Text & ""
                                        If InpDat2(10) = InpDat2(5) Then
                                            ListView3.Items(k).SubItems(12).Text = InpDat2(6)
                                        End If

                                    Next
                                End If

                            Next

                        End If

                    Next

                    ' Clearing the rows is required because the second Fill adds its rows to this
                    ' same table. Without it, the loop after that query would also reprocess the
                    ' selected day's record and write its values into the previous-day columns.
                    tableNursingJudgment1.Clear     '初期化

                    'Ver1.2.1.1
                    For i = 1 To 6
                        InpDat1(i) = ""
                    Next

                    command1.Connection = connect1
                    command1.CommandText = "SELECT * FROM T_NSDATA04 Where Kanja_ID = ? And Kensa_Ymd = ?"  '前日の指標チェックをセット
                    ' The parameter list must be emptied before adding new ones. Otherwise the
                    ' command would carry four parameters, and because binding is positional the
                    ' first two, with the selected day's key, would still be used.
                    command1.Parameters.Clear()
                    command1.Parameters.AddWithValue("@Kanja_ID", StrKanjaID)
                    ' strYmdBefore selects the same patient's record from the previous day.
                    command1.Parameters.AddWithValue("@Kensa_Ymd", strYmdBefore)

                    adapter1.SelectCommand = command1
                    adapter1.Fill(datasetNursingJudgment1, strTable1)

                    tableNursingJudgment1 = datasetNursingJudgment1.Tables(strTable1)
                    ' This pass touches only list cells. The score boxes, stay status and recorder
                    ' keep what the selected day's record set, so a previous-day record never
                    ' changes them.
                    For j = 0 To tableNursingJudgment1.Rows.Count - 1

                        rowNursingJudgment1 = tableNursingJudgment1.Rows(j)

                        InpDat1(1) = rowNursingJudgment1.Item("KangoData01").ToString()
                        InpDat1(2) = rowNursingJudgment1.Item("KangoData02").ToString()
                        InpDat1(3) = rowNursingJudgment1.Item("KangoData03").ToString()
                        InpDat1(4) = rowNursingJudgment1.Item("KangoData04").ToString()
                        InpDat1(5) = rowNursingJudgment1.Item("KangoData05").ToString()
                        InpDat1(6) = rowNursingJudgment1.Item("KangoData06").ToString()
                        InpDat1(1) = InpDat1(1) + "]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]"
                        InpDat1(2) = InpDat1(2) + "]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]"
                        InpDat1(3) = InpDat1(3) + "]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]"
                        InpDat1(4) = InpDat1(4) + "]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]"
                        InpDat1(5) = InpDat1(5) + "]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]"
                        InpDat1(6) = InpDat1(6) + "]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]]_]"

                        If m >= 1 Then

                            'InpDat1(1)の変換（1件ずつ分割して　個別に編集して追加してゆく)

                            strBufW = Split(InpDat1(1), "]")

                            For i = 0 To 20

                                If Len(strBufW(i)) >= 3 Then

                                    strBufS = Split(strBufW(i) + ",,,,,", ",")

                                    For k = 0 To m - 1

                                        InpDat2(10) = ListView1.Items(k).SubItems.Item(0).Text & ""

                                        If InpDat2(10) = strBufS(0) Then
                                            ' Previous-day values go to column 8 for comma entries
                                            ' and to column 11 for "]_]" entries, beside columns
                                            ' 10 and 12, which hold the selected day's values.
                                            ListView1.Items(k).SubItems(8).Text = strBufS(1)
                                        End If

                                    Next
                                End If

                            Next

                            'InpDat1(4)の変換（1件ずつ分割して　個別に編集して追加してゆく)

                            strBufW = Split(InpDat1(4), "]_]")

                            For i = 0 To 20

                                If Len(strBufW(i)) >= 4 Then

                                    InpDat2(5) = GetLeftString(strBufW(i), 4)
                                    InpDat2(6) = Mid((strBufW(i) + "      "), 5)
                                    InpDat2(6) = Trim(InpDat2(6))

                                    For k = 0 To m - 1

                                        InpDat2(10) = ListView1.Items(k).SubItems.Item(0).Text & ""
                                        If InpDat2(10) = InpDat2(5) Then
                                            ListView1.Items(k).SubItems(11).Text = InpDat2(6)
                                        End If
                                    Next
                                End If

                            Next
                        End If

                        ' These are the previous-day passes for ListView2, writing columns 8 and
                        ' 11 from KangoData02 and 05.
                        If n >= 1 Then

                            'InpDat1(2)の変換（1件ずつ分割して　個別に編集して追加してゆく)

                            strBufW = Split(InpDat1(2), "]")

                            For i = 0 To 20

                                If Len(strBufW(i)) >= 3 Then

                                    strBufS = Split(strBufW(i) + ",,,,,", ",")

                                    For k = 0 To n - 1

                                        InpDat2(10) = ListView2.Items(k).SubItems.Item(0).Text & ""

                                        If InpDat2(10) = strBufS(0) Then
                                            ListView2.Items(k).SubItems(8).Text = strBufS(1)
                                        End If

                                    Next
                                End If

                            Next

                            'InpDat1(5)の変換（1件ずつ分割して　個別に編集して追加してゆく)

                            strBufW = Split(InpDat1(5), "]_]")

                            For i = 0 To 20

                                If Len(strBufW(i)) >= 4 Then

                                    InpDat2(5) = GetLeftString(strBufW(i), 4)
                                    InpDat2(6) = Mid((strBufW(i) + "      "), 5)
                                    InpDat2(6) = Trim(InpDat2(6))

                                    For k = 0 To n - 1

                                        InpDat2(10) = ListView2.Items(k).SubItems.Item(0).Text & ""
                                        If InpDat2(10) = InpDat2(5) Then
                                            ListView2.Items(k).SubItems(11).Text = InpDat2(6)
                                        End If
                                    Next
                                End If

                            Next

                        End If

                        ' These are the previous-day passes for ListView3, writing columns 8 and
                        ' 11 from KangoData03 and 06.
                        If p >= 1 Then

                            'InpDat1(3)の変換（1件ずつ分割して　個別に編集して追加してゆく)

                            strBufW = Split(InpDat1(3), "]")

                            For i = 0 To 20

                                If Len(strBufW(i)) >= 3 Then

                                    strBufS = Split(strBufW(i) + ",,,,,", ",")

                                    For k = 0 To p - 1

                                        InpDat2(10) = ListView3.Items(k).SubItems.Item(0).Text & ""

                                        If InpDat2(10) = strBufS(0) Then
                                            ListView3.Items(k).SubItems(8).Text = strBufS(1)
                                        End If

                                    Next
                                End If

                            Next

                            'InpDat1(6)の変換（1件ずつ分割して　個別に編集して追加してゆく)

                            strBufW = Split(InpDat1(6), "]_]")

                            For i = 0 To 20

                                If Len(strBufW(i)) >= 4 Then

                                    InpDat2(5) = GetLeftString(strBufW(i), 4)
                                    InpDat2(6) = Mid((strBufW(i) + "      "), 5)
                                    InpDat2(6) = Trim(InpDat2(6))

                                    For k = 0 To p - 1

                                        InpDat2(10) = ListView3.Items(k).SubItems.Item(0).Text & ""
                                        If InpDat2(10) = InpDat2(5) Then
                                            ListView3.Items(k).SubItems(11).Text = InpDat2(6)
                                        End If
                                    Next
                                End If

                            Next

                        End If

                    Next
                    '***************************************************************************

                End Using
            End Using
        End Using
        ' These four calls run only when a patient ID was given, and only after both days' values
        ' are in the lists and controls.
        SetSelectName()   '2012-02-02
        SetColor()   '2012-02-02(Replace)
        SetToFrame()
        SetTaishou()
    End Sub


    '******新規にクリックされた時の

    Public Sub ClearCheckItems()
        ' Clears columns 7 to 12 of every row in all three lists, the score boxes TextBox23 to
        ' 25, TextBox26 (ZerojiCnt) and the stay status.
        Dim m As Integer
        Dim n As Integer
        Dim p As Integer
        Dim i As Integer

        '前日指標クリア

        m = ListView1.Items.Count
        ' Every row of each list must have subitems up to index 12, since indexes 7 to 12 are
        ' written here and in Button9_Click. An empty list is simply passed over.
        If m >= 1 Then
            For i = 0 To m - 1
                ListView1.Items(i).SubItems(7).Text = ""
                ListView1.Items(i).SubItems(8).Text = ""
                ListView1.Items(i).SubItems(9).Text = ""
                ListView1.Items(i).SubItems(10).Text = ""
                ListView1.Items(i).SubItems(11).Text = ""
                ListView1.Items(i).SubItems(12).Text = ""
            Next
        End If

        ' ListView2 is cleared over the same six columns, 7 to 12, as ListView1.
        n = ListView2.Items.Count
        If n >= 1 Then
            For i = 0 To n - 1
                ListView2.Items(i).SubItems(7).Text = ""
                ListView2.Items(i).SubItems(8).Text = ""
                ListView2.Items(i).SubItems(9).Text = ""
                ListView2.Items(i).SubItems(10).Text = ""
                ListView2.Items(i).SubItems(11).Text = ""
                ListView2.Items(i).SubItems(12).Text = ""
            Next
        End If

        ' ListView3 is cleared over the same six columns as the other two lists.
        p = ListView3.Items.Count
        If p >= 1 Then
            For i = 0 To p - 1
                ListView3.Items(i).SubItems(7).Text = ""
                ListView3.Items(i).SubItems(8).Text = ""
                ListView3.Items(i).SubItems(9).Text = ""
                ListView3.Items(i).SubItems(10).Text = ""
                ListView3.Items(i).SubItems(11).Text = ""
                ListView3.Items(i).SubItems(12).Text = ""
            Next
        End If
        ' Clearing the score boxes and stay status means that a later load finding no record for
        ' the selected date leaves these controls empty instead of showing the previous patient's
        ' data.
        TextBox23.Text = ""
        TextBox24.Text = ""
        ComboBox2.Text = ""
        TextBox25.Text = ""
        TextBox26.Text = ""
        ' This is the same CheckBox1 rule as in Button9_Click: when it is checked, the recorder in
        ' ComboBox3 is left as it is.
        If CheckBox1.Checked = True Then
        Else
            ComboBox3.Text = ""  '2012-01-12 マルチからのシングル時選択はあり
        End If
    End Sub

End Class
