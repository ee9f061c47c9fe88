' Builds monthly patient lists from a ward selector and a month picker. Two button handlers read
' every admission row from T_NSDATA01 and keep the stays that overlap the chosen month. They fill
' ListView7 with one row per stay, plus one extra row for each other ward the patient's transfer
' history reaches in that month. GetByoutouReki turns a line-based transfer record into an ordered
' "code,start,end]" ward history, which both handlers split to find those extra wards. InisetLV7
' and IniSetLV6 create columns that are read by position, so the subitem order written by the
' handlers must match them; ListView8 is a hidden sorter for Button24_Click, which reorders the
' lines of TextBox35.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists patients for the ward in ComboBox4 and the month in DateTimePicker4. ListView7 is
    ''' first filled for all wards, then rows whose ward code differs from the selection are
    ''' removed, and only then do Button25 and CheckResult run.
    ''' </summary>
    Private Sub Button31_Click(sender As System.Object, e As System.EventArgs) Handles Button31.Click
        '***********************************************************
        '検査結果対象者一覧取得（部分点数）
        '***********************************************************
        Dim intLoopCount As Integer
        Dim intListCount As Integer
        Dim intCount As Integer
        Dim intCount2 As Integer
        Dim intCount3 As Integer
        ' Only element 20 is used here, to hold the selector text.
        Dim strData(20) As String
        ' Elements 1 to 13 hold one database row's fields and element 14 holds the ward name
        ' looked up for an extra row.
        Dim strDataSQL(20) As String
        ' Elements 1 and 2 are the discharge and admission date tests, element 3 marks a ward code
        ' already listed; "01" means passed or found.
        Dim strCheckdata(10) As String
        ' Ten slots of ward codes already listed for the current patient, reset for each patient
        ' with a transfer record.
        Dim strReki(10) As String
        Dim strWard As String
        Dim intwork As Integer
        Dim strRetu As String
        Dim strTuki As String
        Dim strTuki01 As String
        Dim strTuki31 As String
        Dim strRetTentou() As String
        Dim strRetTentou2() As String

        strData(20) = ComboBox4.Text & ""
        If Len(strData(20)) = 0 Then
            Exit Sub
        End If
        strWard = ""
        ' Selector text such as "[03]East" gives InStr 4, the left three characters "[03" and,
        ' without the bracket, "03". A "]" before position 3 leaves the ward empty and the handler
        ' exits.
        intwork = InStr(strData(20), "]")
        If intwork >= 3 Then
            strWard = Module1.GetLeftString(strData(20), intwork - 1)
            strWard = Replace(strWard, "[", "")
        End If
        If Len(strWard) = 0 Then
            Exit Sub
        End If
        ' Ward code 99 only clears ListView6; ListView7 is left as it was.
        If strWard = "99" Then
            ListView6.Items.Clear()
            Exit Sub
        End If
        ' ListView7 is hidden while it is rebuilt; nothing in this handler sets it visible again.
        ListView7.Visible = False
        ListView7.Items.Clear()

        ' Month bounds are yyyyMMdd strings ending in 01 and 31 whatever the month length. They
        ' work because dates are compared as strings: for 10 Feb 2024 the bounds are 20240201 and
        ' 20240231, and every real February date lies between them.
        strTuki = Format(DateTimePicker4.Value, "yyyyMMdd")
        strTuki01 = Module1.GetLeftString(strTuki, 6) & "01"
        strTuki31 = Module1.GetLeftString(strTuki, 6) & "31"
        intListCount = 0

        Using cn As New OleDb.OleDbConnection

            Using cm As New OleDb.OleDbCommand

                Using da As New OleDb.OleDbDataAdapter

                    Dim ds As New DataSet
                    Dim dr As DataRow
                    Dim SrcTable As String
                    Dim dt As DataTable

                    ' The DataSet table is named differently from the queried table; dt is looked
                    ' up by this same name after Fill.
                    SrcTable = "T_NSDATA0"

                    cn.ConnectionString = Module1.gstrConnKangodoTRANS
                    cm.Connection = cn

                    cm.CommandText = "SELECT * FROM T_NSDATA01 ORDER BY NyuDate"
                    da.SelectCommand = cm

                    ' Fill opens and closes the connection itself, so no explicit Open is needed.
                    da.Fill(ds, SrcTable)

                    dt = ds.Tables(SrcTable)

                    For intLoopCount = 0 To dt.Rows.Count - 1 Step 1

                        dr = dt.Rows(intLoopCount)

                        strDataSQL(1) = dr.Item("TaiinDate").ToString
                        strDataSQL(2) = dr.Item("NyuDate").ToString
                        strDataSQL(3) = dr.Item("Satsuei_ID").ToString
                        strDataSQL(4) = dr.Item("Hosp_Ward").ToString
                        strDataSQL(5) = dr.Item("ByouRoom").ToString
                        strDataSQL(6) = dr.Item("Kanja_ID").ToString
                        strDataSQL(7) = dr.Item("Kanja_NameK").ToString
                        strDataSQL(8) = dr.Item("Kanja_NameA").ToString
                        strDataSQL(9) = dr.Item("Kanja_Birth").ToString
                        strDataSQL(10) = dr.Item("Kanja_Gend").ToString
                        strDataSQL(11) = dr.Item("Hosp_WardCode").ToString
                        strDataSQL(12) = dr.Item("Tentou").ToString
                        strDataSQL(13) = dr.Item("seqno").ToString

                        ' Both date tests start as failed for each row and are set only by the
                        ' checks below.
                        strCheckdata(1) = "00"
                        strCheckdata(2) = "00"

                        'テーブル表示の条件として 入院日〜退院日が今月中ならOK
                        If Len(strDataSQL(1)) = 8 Then
                            ' The yyyyMM prefixes compare as strings: for month 202403, discharge
                            ' 20240315 passes and 20240228 fails.
                            If Module1.GetLeftString(strDataSQL(1), 6) >= Module1.GetLeftString(strTuki, 6) Then
                                strCheckdata(1) = "01"  'END日付が 現在月以降ならテーブル表示の対象とする 
                            End If
                        Else
                            strCheckdata(1) = "01"      '退院日なしなら、表示対象とする
                        End If
                        If Len(strDataSQL(2)) = 8 Then
                            If Module1.GetLeftString(strDataSQL(2), 6) <= Module1.GetLeftString(strTuki, 6) Then
                                strCheckdata(2) = "01"  '入院日　が現在月以下なら表示対象とする
                            End If
                        Else
                            strCheckdata(2) = "01"      '入院なしなら、表示対象とする
                        End If

                        ' A row is kept when discharge falls in or after the month and admission
                        ' in or before it. A row with neither date always passes.
                        If strCheckdata(1) = "01" And strCheckdata(2) = "01" Then
                            With ListView7
                                ' Items.Add(text, Integer) takes an image index, so the item is
                                ' appended at the end. intListCount must equal Items.Count before
                                ' each add so that .Items(intListCount) is the item just added.
                                ' The subitems must follow InisetLV7's column order, because
                                ' subitem 11 is read back as the ward code further down.
                                .Items.Add(strDataSQL(13), intListCount)
                                .Items(intListCount).SubItems.Add(strDataSQL(2))                                 '入院日
                                .Items(intListCount).SubItems.Add(strDataSQL(4))                                 '病棟　　
                                .Items(intListCount).SubItems.Add(strDataSQL(5))                                 '病室
                                .Items(intListCount).SubItems.Add("")                                            'ベッド
                                .Items(intListCount).SubItems.Add(strDataSQL(6))                                 '患者ID
                                .Items(intListCount).SubItems.Add(strDataSQL(7))                                 '患者名
                                .Items(intListCount).SubItems.Add(strDataSQL(8))                                 '患者カナ
                                .Items(intListCount).SubItems.Add(strDataSQL(9))                                 '生年月日
                                .Items(intListCount).SubItems.Add(strDataSQL(10))                                '性別
                                .Items(intListCount).SubItems.Add("")                                            '担当医
                                .Items(intListCount).SubItems.Add(strDataSQL(11))                                '転室番号
                                .Items(intListCount).SubItems.Add("")                                            '転室辞令
                                ' Missing dates are replaced only after the visible columns are
                                ' written. The list therefore shows the raw values, while
                                ' GetByoutouReki gets the open range 00000000 to 99999999.
                                If Len(strDataSQL(2)) <= 7 Then
                                    strDataSQL(2) = "00000000"
                                End If
                                If Len(strDataSQL(1)) <= 7 Then
                                    strDataSQL(1) = "99999999"
                                End If

                                ' A transfer record shorter than 16 characters cannot hold a
                                ' transfer line, so the history becomes the single stay
                                ' "code,admission,discharge".
                                If Len(strDataSQL(12)) >= 16 Then
                                    strRetu = GetByoutouReki(strDataSQL(2), strDataSQL(1), strDataSQL(12), strDataSQL(11))
                                    .Items(intListCount).SubItems.Add(strRetu)
                                Else
                                    .Items(intListCount).SubItems.Add(strDataSQL(11) & "," & strDataSQL(2) & "," & strDataSQL(1))
                                End If
                                .Items(intListCount).SubItems.Add("")                                            '転棟予定日

                                .Items(intListCount).SubItems.Add(strDataSQL(12))                                '転棟辞令
                                .Items(intListCount).SubItems.Add("")                                            '開始日
                                .Items(intListCount).SubItems.Add("")                                            '終了日

                                If Len(strDataSQL(12)) >= 16 Then
                                    strRetu = GetByoutouReki(strDataSQL(2), strDataSQL(1), strDataSQL(12), strDataSQL(11))
                                    ' Slot 1 is seeded with the current ward code so that ward's
                                    ' history entry is not listed again, because it already has
                                    ' the main row above.
                                    strReki(1) = strDataSQL(11)        '転棟前病棟名
                                    For intCount = 2 To 10
                                        strReki(intCount) = ""
                                    Next intCount
                                    ' Padding with "]]]" and ",,,," makes sure the split arrays
                                    ' always have indices 1 and 2. Empty entries produced by the
                                    ' padding are then skipped by the length test.
                                    strRetTentou = Split(strRetu & "]]]", "]")
                                    For intCount = 0 To strRetTentou.Length - 1 Step 1
                                        strRetTentou2 = Split(strRetTentou(intCount) & ",,,,", ",")
                                        If Len(strRetTentou2(0)) >= 1 Then
                                            ' Keeps entries that overlap the month: start no later
                                            ' than day 31 and end no earlier than day 01. For
                                            ' March 2024, "03,20240105,20240310" overlaps and
                                            ' "03,20240105,20240229" does not.
                                            If strRetTentou2(1) <= strTuki31 And strRetTentou2(2) >= strTuki01 Then
                                                strCheckdata(3) = "00"
                                                ' Searches the filled slots for the code. The first
                                                ' empty slot ends the search and records the code,
                                                ' so each ward code gets one extra row per patient
                                                ' while free slots remain.
                                                For intCount2 = 1 To 10
                                                    If Len(strReki(intCount2)) >= 1 Then
                                                        If strRetTentou2(0) = strReki(intCount2) Then
                                                            strCheckdata(3) = "01"
                                                            Exit For
                                                        End If
                                                    Else
                                                        strReki(intCount2) = strRetTentou2(0)
                                                        Exit For
                                                    End If
                                                Next intCount2
                                                If strCheckdata(3) = "00" Then
                                                    ' Incremented before the add because the main row
                                                    ' used the current value. The increment after End
                                                    ' With then covers the last item added, keeping
                                                    ' intListCount equal to Items.Count.
                                                    intListCount = intListCount + 1
                                                    strDataSQL(14) = ""
                                                    ' gstrByoCodeName holds codes in row 1 and names in
                                                    ' row 2 for entries 1 to 30. The loop never stops
                                                    ' early, so with duplicate codes the last match
                                                    ' wins, and an unknown code leaves the name blank.
                                                    For intCount3 = 1 To 30
                                                        If strRetTentou2(0) = gstrByoCodeName(1, intCount3) Then
                                                            strDataSQL(14) = gstrByoCodeName(2, intCount3)
                                                        End If
                                                    Next intCount3
                                                    ' The extra row repeats seqno and the patient fields
                                                    ' but shows the ward name in column 2. It puts the
                                                    ' history ward code in subitem 11, where the ward
                                                    ' filter reads it.
                                                    .Items.Add(strDataSQL(13), intListCount)
                                                    .Items(intListCount).SubItems.Add(strDataSQL(2))              '入院年月日
                                                    .Items(intListCount).SubItems.Add(strDataSQL(14))             '転棟予定病棟名
                                                    .Items(intListCount).SubItems.Add("")                         '結果
                                                    .Items(intListCount).SubItems.Add("")                         '状態ステイタス
                                                    .Items(intListCount).SubItems.Add(strDataSQL(6))              '患者ID
                                                    .Items(intListCount).SubItems.Add(strDataSQL(7))              '患者名
                                                    .Items(intListCount).SubItems.Add(strDataSQL(8))              '患者名カナ
                                                    .Items(intListCount).SubItems.Add(strDataSQL(9))              '生年月日
                                                    .Items(intListCount).SubItems.Add(strDataSQL(10))             '性別
                                                    .Items(intListCount).SubItems.Add("")                         '担当医
                                                    .Items(intListCount).SubItems.Add(strRetTentou2(0))           '転棟予定病棟
                                                    .Items(intListCount).SubItems.Add("")                         '転棟予定日
                                                    .Items(intListCount).SubItems.Add(strRetu)                    '転棟歴
                                                    .Items(intListCount).SubItems.Add("")                         '開始日
                                                    .Items(intListCount).SubItems.Add(strDataSQL(12))             '転棟辞令
                                                    .Items(intListCount).SubItems.Add("")                         '終了日
                                                    .Items(intListCount).SubItems.Add("")                         '文書番号
                                                End If
                                            End If
                                        End If
                                    Next intCount

                                End If
                            End With
                            intListCount = intListCount + 1
                        End If

                    Next
                    ' Only the table rows are emptied here; the DataSet itself is released when
                    ' the handler ends.
                    dt.Clear()
                End Using
            End Using
        End Using

        ' Code 00 selects all wards, so nothing is removed.
        If strWard <> "00" Then
            '選択された病棟以外（病室変更された人）は除去する
            intCount2 = ListView7.Items.Count

            If intCount2 >= 1 Then
                ' Walks backwards so that removing an item does not shift indices still to be
                ' visited.
                For intCount = intCount2 - 1 To 0 Step -1
                    ' Subitem 11 is Hosp_WardCode on main rows and the transfer ward code on extra
                    ' rows. A patient can therefore stay listed for a ward reached by transfer
                    ' even when the main row is removed.
                    strRetu = ListView7.Items(intCount).SubItems(11).Text & ""  '変更前病棟名チェック
                    If strRetu <> strWard Then
                        ListView7.Items(intCount).Remove()
                    End If
                Next
            End If
        End If
        ' Runs Button25's click handler and then CheckResult only after ListView7 holds its final
        ' rows.
        Button25.PerformClick()
        CheckResult()
    End Sub
    ''' <summary>
    ''' Creates the 18 ListView7 columns, matching the item text plus 17 subitems that both list
    ''' handlers write. Zero-width columns hide seqno, bed and doctor. Columns.Add appends, so a
    ''' second call would duplicate the set.
    ''' </summary>
    Public Sub InisetLV7()
        With ListView7
            .FullRowSelect = True
            .GridLines = True
            .MultiSelect = False
            .View = View.Details
            .Columns.Add("seqno", 0, HorizontalAlignment.Left)
            .Columns.Add("入院日", 100, HorizontalAlignment.Left)
            .Columns.Add("病棟", 60, HorizontalAlignment.Left)
            .Columns.Add("病室", 60, HorizontalAlignment.Left)
            .Columns.Add("ベッド", 0, HorizontalAlignment.Left)
            .Columns.Add("患者ID", 60, HorizontalAlignment.Left)
            .Columns.Add("患者名", 100, HorizontalAlignment.Left)
            .Columns.Add("カナ", 100, HorizontalAlignment.Left)
            .Columns.Add("生年月日", 100, HorizontalAlignment.Left)
            .Columns.Add("性別", 60, HorizontalAlignment.Left)
            .Columns.Add("担当医", 0, HorizontalAlignment.Left)
            ' Column 11 carries the ward code that Button31_Click's ward filter reads.
            .Columns.Add("", 100, HorizontalAlignment.Left)
            .Columns.Add("", 100, HorizontalAlignment.Left)
            .Columns.Add("開始日", 100, HorizontalAlignment.Left)
            .Columns.Add("終了日", 100, HorizontalAlignment.Left)
            .Columns.Add("転棟", 200, HorizontalAlignment.Left)
            .Columns.Add("転棟前の病棟", 200, HorizontalAlignment.Left)
            .Columns.Add("", 30, HorizontalAlignment.Left)

        End With
    End Sub
    ''' <summary>
    ''' Sets up ListView6 with two hidden leading columns, then ward and patient name, then 31
    ''' narrow unlabelled columns at indices 4 to 34, then a total column at index 35.
    ''' </summary>
    Public Sub IniSetLV6()
        Dim intCount As Integer

        With ListView6
            .FullRowSelect = True
            .GridLines = True
            .MultiSelect = False
            .View = View.Details
            .Columns.Add("", 0, HorizontalAlignment.Left)
            .Columns.Add("", 0, HorizontalAlignment.Left)
            .Columns.Add("病棟", 100, HorizontalAlignment.Left)
            .Columns.Add("患者名", 120, HorizontalAlignment.Left)
            For intCount = 1 To 31
                .Columns.Add("", 30, HorizontalAlignment.Left)
            Next
            .Columns.Add("合計", 50, HorizontalAlignment.Left)
        End With

    End Sub

    ''' <summary>
    ''' Same listing as Button31_Click, but it forces the selector to the all-ward entry. The ward
    ''' code is therefore always 00 and no rows are removed, and it finishes with Button30 and
    ''' CheckResultAll.
    ''' </summary>
    Private Sub Button32_Click(sender As System.Object, e As System.EventArgs) Handles Button32.Click
        '***********************************************************
        '検査結果対象者一覧取得（包括）
        '***********************************************************
        Dim intLoopCount As Integer
        Dim intListCount As Integer
        Dim intTentouLoopCount As Integer
        Dim intCount2 As Integer
        Dim intCount3 As Integer
        Dim strData(20) As String
        Dim strDataSQL(20) As String
        Dim strCheckdata(10) As String
        Dim strReki(10) As String
        Dim strWard As String
        Dim intwork As Integer
        Dim strRetu As String
        Dim strTuki As String
        Dim strTuki01 As String
        Dim strTuki31 As String
        Dim strRetTentou() As String
        Dim strRetTentou2() As String

        ' Assigning the text also changes the selection the user sees in ComboBox4.
        ComboBox4.Text = "[00]全病棟"
        strData(20) = ComboBox4.Text & ""
        If Len(strData(20)) = 0 Then
            Exit Sub
        End If
        strWard = ""
        intwork = InStr(strData(20), "]")
        If intwork >= 3 Then
            strWard = Module1.GetLeftString(strData(20), intwork - 1)
            strWard = Replace(strWard, "[", "")
        End If
        If Len(strWard) = 0 Then
            Exit Sub
        End If
        If strWard = "99" Then
            ListView6.Items.Clear()
            Exit Sub
        End If
        ListView7.Visible = False
        ListView7.Items.Clear()

        strTuki = Format(DateTimePicker4.Value, "yyyyMMdd")
        strTuki01 = Module1.GetLeftString(strTuki, 6) & "01"
        strTuki31 = Module1.GetLeftString(strTuki, 6) & "31"
        intListCount = 0

        Using cn As New OleDb.OleDbConnection

            Using cm As New OleDb.OleDbCommand

                Using da As New OleDb.OleDbDataAdapter

                    Dim ds As New DataSet
                    Dim dr As DataRow
                    Dim SrcTable As String
                    Dim dt As DataTable

                    SrcTable = "T_NSDATA0"

                    cn.ConnectionString = Module1.gstrConnKangodoTRANS
                    cm.Connection = cn

                    cm.CommandText = "SELECT * FROM T_NSDATA01 ORDER BY NyuDate"
                    da.SelectCommand = cm

                    da.Fill(ds, SrcTable)

                    dt = ds.Tables(SrcTable)

                    For intLoopCount = 0 To dt.Rows.Count - 1 Step 1

                        dr = dt.Rows(intLoopCount)

                        ' Row fields go into strData(1) to (13), leaving element 20 with the
                        ' selector text; the ward name still goes into strDataSQL(14).
                        strData(1) = dr.Item("TaiinDate").ToString
                        strData(2) = dr.Item("NyuDate").ToString
                        strData(3) = dr.Item("Satsuei_ID").ToString
                        strData(4) = dr.Item("Hosp_Ward").ToString
                        strData(5) = dr.Item("ByouRoom").ToString
                        strData(6) = dr.Item("Kanja_ID").ToString
                        strData(7) = dr.Item("Kanja_NameK").ToString
                        strData(8) = dr.Item("Kanja_NameA").ToString
                        strData(9) = dr.Item("Kanja_Birth").ToString
                        strData(10) = dr.Item("Kanja_Gend").ToString
                        strData(11) = dr.Item("Hosp_WardCode").ToString
                        strData(12) = dr.Item("Tentou").ToString
                        strData(13) = dr.Item("seqno").ToString

                        strCheckdata(1) = "00"
                        strCheckdata(2) = "00"

                        'テーブル表示の条件として 入院日〜退院日が今月中ならOK
                        If Len(strData(1)) = 8 Then
                            If Module1.GetLeftString(strData(1), 6) >= Module1.GetLeftString(strTuki, 6) Then
                                strCheckdata(1) = "01"  'END日付が 現在月以降ならテーブル表示の対象とする 
                            End If
                        Else
                            strCheckdata(1) = "01"      '退院日なしなら、表示対象とする
                        End If
                        If Len(strData(2)) = 8 Then
                            If Module1.GetLeftString(strData(2), 6) <= Module1.GetLeftString(strTuki, 6) Then
                                strCheckdata(2) = "01"  '入院日　が現在月以下なら表示対象とする
                            End If
                        Else
                            strCheckdata(2) = "01"      '入院なしなら、表示対象とする
                        End If

                        ' Same month rule as Button31_Click: discharge in or after the month,
                        ' admission in or before it, and missing dates pass.
                        If strCheckdata(1) = "01" And strCheckdata(2) = "01" Then
                            With ListView7
                                ' Same append-and-index rule as Button31_Click: intListCount must
                                ' equal Items.Count before each add.
                                .Items.Add(strData(13), intListCount)
                                .Items(intListCount).SubItems.Add(strData(2))                                 '入院日
                                .Items(intListCount).SubItems.Add(strData(4))                                 '病棟　　
                                .Items(intListCount).SubItems.Add(strData(5))                                 '病室
                                .Items(intListCount).SubItems.Add("")
                                .Items(intListCount).SubItems.Add(strData(6))                                 '患者ID
                                .Items(intListCount).SubItems.Add(strData(7))                                 '患者名
                                .Items(intListCount).SubItems.Add(strData(8))                                 '患者カナ
                                .Items(intListCount).SubItems.Add(strData(9))                                 '生年月日
                                .Items(intListCount).SubItems.Add(strData(10))                                '性別
                                .Items(intListCount).SubItems.Add("")                                         '担当医
                                .Items(intListCount).SubItems.Add(strData(11))                                '転室番号
                                .Items(intListCount).SubItems.Add("")
                                If Len(strData(2)) <= 7 Then
                                    strData(2) = "00000000"
                                End If
                                If Len(strData(1)) <= 7 Then
                                    strData(1) = "99999999"
                                End If

                                If Len(strData(12)) >= 16 Then
                                    strRetu = GetByoutouReki(strData(2), strData(1), strData(12), strData(11))
                                    .Items(intListCount).SubItems.Add(strRetu)              '病棟歴
                                Else
                                    .Items(intListCount).SubItems.Add(strData(11) & "," & strData(2) & "," & strData(1)) '病棟歴
                                End If
                                .Items(intListCount).SubItems.Add("")                        '転棟予定日

                                .Items(intListCount).SubItems.Add(strData(12))                '転棟辞令
                                .Items(intListCount).SubItems.Add("")                        '開始日
                                .Items(intListCount).SubItems.Add("")

                                '包括対象チェック
                                If Len(strData(12)) >= 16 Then
                                    ' The extra-row logic below matches Button31_Click. Subitem 11
                                    ' of each extra row holds the transfer ward code.
                                    strRetu = GetByoutouReki(strData(2), strData(1), strData(12), strData(11))
                                    strReki(1) = strData(11)        '転棟前病棟名
                                    For intCount2 = 2 To 10
                                        strReki(intCount2) = ""
                                    Next intCount2
                                    strRetTentou = Split(strRetu & "]]]", "]")
                                    For intTentouLoopCount = 0 To strRetTentou.Length - 1 Step 1
                                        strRetTentou2 = Split(strRetTentou(intTentouLoopCount) & ",,,,", ",")
                                        If Len(strRetTentou2(0)) >= 1 Then
                                            If strRetTentou2(1) <= strTuki31 And strRetTentou2(2) >= strTuki01 Then
                                                strCheckdata(3) = "00"
                                                For intCount2 = 1 To 10
                                                    If Len(strReki(intCount2)) >= 1 Then
                                                        If strRetTentou2(0) = strReki(intCount2) Then
                                                            strCheckdata(3) = "01"
                                                            Exit For
                                                        End If
                                                    Else
                                                        strReki(intCount2) = strRetTentou2(0)
                                                        Exit For
                                                    End If
                                                Next intCount2
                                                If strCheckdata(3) = "00" Then
                                                    intListCount = intListCount + 1
                                                    '病棟名変換
                                                    strDataSQL(14) = ""
                                                    For intCount3 = 1 To 30
                                                        If strRetTentou2(0) = gstrByoCodeName(1, intCount3) Then
                                                            strDataSQL(14) = gstrByoCodeName(2, intCount3)
                                                        End If
                                                    Next intCount3
                                                    .Items.Add(strData(13), intListCount)
                                                    .Items(intListCount).SubItems.Add(strData(2))              '入院年月日
                                                    .Items(intListCount).SubItems.Add(strDataSQL(14))               '転棟先病棟名
                                                    .Items(intListCount).SubItems.Add("")                         '結果
                                                    .Items(intListCount).SubItems.Add("")                         '状態ステイタス
                                                    .Items(intListCount).SubItems.Add(strData(6))              '患者ID
                                                    .Items(intListCount).SubItems.Add(strData(7))              '患者名
                                                    .Items(intListCount).SubItems.Add(strData(8))              '患者名カナ
                                                    .Items(intListCount).SubItems.Add(strData(9))              '生年月日
                                                    .Items(intListCount).SubItems.Add(strData(10))             '性別
                                                    .Items(intListCount).SubItems.Add("")                         '担当医
                                                    .Items(intListCount).SubItems.Add(strRetTentou2(0))           '転棟予定病棟
                                                    .Items(intListCount).SubItems.Add("")                         '転棟予定日
                                                    .Items(intListCount).SubItems.Add(strRetu)                    '転棟歴
                                                    .Items(intListCount).SubItems.Add("")                         '開始日
                                                    .Items(intListCount).SubItems.Add(strData(12))             '転棟辞令
                                                    .Items(intListCount).SubItems.Add("")                         '終了日
                                                    .Items(intListCount).SubItems.Add("")                         '文書番号
                                                End If
                                            End If
                                        End If
                                    Next intTentouLoopCount
                                End If
                            End With
                            intListCount = intListCount + 1
                        End If

                    Next
                    dt.Clear()
                End Using
            End Using
        End Using
        ' No ward filter runs here; the full list goes straight to Button30's click handler and
        ' then CheckResultAll.
        Button30.PerformClick()
        CheckResultAll()

    End Sub

    ''' <summary>
    ''' Builds a ward history from the admission range and a transfer record holding one transfer
    ''' per CRLF line. A table of up to 20 columns of (code, start, end) starts as one column
    ''' covering the whole stay under pstrByoCode. Each usable line splits the last column at its
    ''' transfer date, and the filled columns are returned as "code,start,end]" in order.
    ''' </summary>
    Public Function GetByoutouReki(ByVal pstrNyuindate As String, ByVal pstrTaiindate As String, ByVal pstrTentoudata As String, ByVal pstrByoCode As String) As String
        Dim intCount As Integer
        Dim intslash As Integer
        Dim intDD As Integer
        Dim intMM As Integer
        Dim intYY As Integer
        Dim intLoop As Integer
        Dim strCheck(10) As String
        Dim strReki(10) As String
        Dim strReturn As String
        ' Row 1 is the ward code, row 2 the start date and row 3 the end date. Filling runs from
        ' column 1, and the first column with an empty code marks the end of the history.
        Dim strSyori(3, 20) As String
        Dim strTentou() As String

        For intCount = 1 To 20
            strSyori(1, intCount) = ""
            strSyori(2, intCount) = ""
            strSyori(3, intCount) = ""
        Next
        strCheck(1) = pstrNyuindate
        strCheck(2) = pstrTaiindate
        strCheck(3) = pstrTentoudata
        strCheck(4) = pstrByoCode

        strSyori(1, 1) = strCheck(4)
        strSyori(2, 1) = strCheck(1)
        strSyori(3, 1) = strCheck(2)

        strReturn = "00"
        If Len(strCheck(3)) >= 16 Then
            ' The two extra CRLFs keep the split safe for a record with no line break. Lines
            ' shorter than 16 characters, including the padding, are skipped.
            strTentou = Split(strCheck(3) & vbCrLf & vbCrLf, vbCrLf)
            For intCount = 0 To strTentou.Length - 1 Step 1
                If Len(strTentou(intCount)) >= 16 Then
                    ' Characters 2 to 9 are the transfer date as yyyyMMdd. It must lie between
                    ' 20000101 and 20501231 by string comparison, or the line adds nothing.
                    strReki(1) = Mid(strTentou(intCount), 2, 8)
                    strReki(2) = ""
                    strReki(3) = ""
                    If strReki(1) >= "20000101" And strReki(1) <= "20501231" Then
                        intYY = CInt(Val(Module1.GetLeftString(strReki(1), 4)))
                        intMM = CInt(Val(Mid(strReki(1), 5, 2)))
                        intDD = CInt(Val(Mid(strReki(1), 7, 2)))
                        ' DateSerial rolls the day past the month end, so 20240131 gives 20240201
                        ' and 20241231 gives 20250101.
                        strReki(3) = Format(DateSerial(intYY, intMM, intDD + 1), "yyyyMMdd")
                        ' The ward code runs from character 13 up to the next "]". A "]" at
                        ' position 13 gives an empty code, and the line adds nothing.
                        intslash = InStr(13, strTentou(intCount), "]")
                        If intslash >= 14 Then
                            strReki(2) = Mid(strTentou(intCount), 13, intslash - 13)
                            '2011/08/29 転棟前＞転棟後の順に変更
                            For intLoop = 1 To 19
                                ' Splits the last filled column: it now ends on the transfer date
                                ' under this line's code, and a new column under pstrByoCode runs
                                ' from the next day to discharge. On the next pass the new column
                                ' starts exactly on strReki(3), so the strict test stops a second
                                ' split. A line dated before the last start is ignored, and once
                                ' column 20 is filled all further lines are.
                                If Len(strSyori(1, intLoop)) >= 1 And Len(strSyori(1, intLoop + 1)) = 0 Then
                                    If strSyori(2, intLoop) < strReki(3) Then
                                        strSyori(1, intLoop) = strReki(2)
                                        strSyori(3, intLoop) = strReki(1)
                                        strSyori(1, intLoop + 1) = strCheck(4)
                                        strSyori(2, intLoop + 1) = strReki(3)
                                        strSyori(3, intLoop + 1) = strCheck(2)
                                    End If
                                End If
                            Next
                        Else
                            strReturn = "NG"
                        End If
                    Else
                        strReturn = "NG"
                    End If
                End If

            Next intCount
        End If
        ' Example: admission 20240105, discharge 99999999, ward 05, and one line dated 20240120
        ' naming ward 03. The result is "03,20240105,20240120]05,20240121,99999999]". With no
        ' usable line it is just "05,20240105,99999999]".
        strReturn = ""

        For intLoop = 1 To 20
            If Len(strSyori(1, intLoop)) >= 1 Then
                strReturn = strReturn & strSyori(1, intLoop) & "," & strSyori(2, intLoop) & "," & strSyori(3, intLoop) & "]"
            End If
        Next
        GetByoutouReki = strReturn
    End Function


    ''' <summary>
    ''' Gives the hidden ListView8 a single column; Button24_Click uses it only to sort lines of
    ''' text.
    ''' </summary>
    Public Sub InisetLV8()
        With ListView8
            .FullRowSelect = True
            .GridLines = True
            .MultiSelect = False
            .View = View.Details
            .Columns.Add("Sortdata", 200, HorizontalAlignment.Left)
            ' A ListView sorts only once it has a window handle, which this hidden one does not
            ' get by itself.
            .Handle.ToString()
        End With

    End Sub

    ''' <summary>
    ''' Sorts the lines of TextBox35 in place. Lines of at least 14 characters become ListView8
    ''' items, the control sorts them ascending by text, and they are written back joined by CRLF.
    ''' Shorter lines are dropped and duplicates are kept.
    ''' </summary>
    Public Sub Button24_Click(sender As System.Object, e As System.EventArgs) Handles Button24.Click
        '血算データ作成
        Dim strData(10) As String
        Dim intLoop As Integer
        Dim intListCount As Integer
        Dim intCount As Integer


        strData(1) = TextBox35.Text & ""
        ' Text of 13 characters or fewer cannot contain a line long enough to keep, so the box is
        ' left unchanged.
        If Len(strData(1)) <= 13 Then
            Exit Sub
        End If

        ListView8.Items.Clear()
        Dim strReki() As String
        ' The padding CRLFs add empty trailing elements. The loop stops before the last one, and
        ' the length test skips any other empty or short line.
        strReki = Split(strData(1) & vbCrLf & vbCrLf, vbCrLf)
        intListCount = 0

        With ListView8
            For intLoop = 0 To strReki.Length - 2 Step 1
                If Len(strReki(intLoop)) >= 14 Then
                    ' The second argument is an image index, not a position, so items are simply
                    ' appended.
                    .Items.Add(strReki(intLoop), intListCount)
                End If
            Next
        End With
        intListCount = intListCount + 1

        ' Sorting is set back to None right after Sort, so later adds to ListView8 are not sorted
        ' automatically.
        ListView8.Sorting = System.Windows.Forms.SortOrder.Ascending
        ListView8.Sort()                                                'リストビュー自身をソートする
        ListView8.Sorting = System.Windows.Forms.SortOrder.None

        intCount = ListView8.Items.Count
        ' When every line was too short, the box keeps its original text.
        If intCount = 0 Then
            Exit Sub
        End If

        strData(10) = ""
        ' The last line is added without CRLF so the box does not gain an empty final line.
        If intCount >= 2 Then
            For intLoop = 0 To intCount - 2
                strData(10) = strData(10) & ListView8.Items(intLoop).SubItems(0).Text & vbCrLf
            Next
            strData(10) = strData(10) & ListView8.Items(intCount - 1).SubItems(0).Text & ""
        Else
            strData(10) = ListView8.Items(0).SubItems(0).Text & ""
        End If
        TextBox35.Text = strData(10)

    End Sub


End Class
