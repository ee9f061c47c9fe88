' Saves one day's nursing evaluation for a patient in three categories (A, B, C) to table
' T_NSDATA04, and drives the pop-up lists and panels used while entering it. Each save button
' reads the patient fields and one category's ListView rows and packs the rows into delimited
' strings. It then checks the chosen date against the admission row selected in ListView4 and
' inserts or updates the row keyed by patient ID and yyyyMMdd date. All three saves bind their
' values through SetSqlParameters, whose order must match the ? placeholders. The other handlers
' toggle GroupBox panels and recolor radio buttons. They show ListBox1, ListBox2 or ListBox3 only
' when the list holds items and the matching radio button is checked.
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '　 初期表示：登録処理

    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        ' Saves the A category: ListView1 rows go to KangoData01 and KangoData04 and the TextBox23
        ' total goes to ATen, on the row for the ID in TextBox27 and the date in DateTimePicker2.
        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        Dim dtr As OleDbDataReader
        Dim intIdx As Integer = 0
        Dim intCnt As Integer = 0
        ' Index 0 is never used; slots 1, 2 and 4 receive packed ListView rows.
        Dim strScoreData(10) As String          ' スコア用
        Dim strPtData(10) As String             ' 患者用
        Dim strMode As String
        Dim strKey As String
        Dim strYmd As String
        Dim strTarget As String
        Dim strTableName As String
        Dim strZainFlg As String
        ' Catch variable; the caught exception is neither shown nor kept, and the user sees only a
        ' generic message.
        Dim ErrMessage As Exception

        '---------------------------------------------------------
        '   初期処理
        '---------------------------------------------------------

        '   患者情報セット
        Call SetFromFrame("AA")       '   画面⇒変数
        ' The fields are read after SetFromFrame("AA") has run. Appending "" turns a Nothing into
        ' an empty string, so every slot is a real String before binding.
        strPtData(1) = TextBox27.Text & ""                      '   ID
        strPtData(2) = TextBox28.Text & ""                      '   氏名（漢字）
        strPtData(3) = TextBox29.Text & ""                      '   氏名（カナ）
        ' Slashes are removed, so a birthday shown as yyyy/MM/dd is stored as eight digits.
        strPtData(4) = Replace(TextBox31.Text & "", "/", "")    '   誕生日
        strPtData(5) = TextBox30.Text & ""                      '   性別
        ' TextBox23 holds the A total; it is saved to ATen and is cleared below on a 外泊 day.
        strPtData(6) = TextBox23.Text & ""
        ' Always empty here; it is bound to ZerojiCnt in both the insert and the update.
        strPtData(7) = ""                                       '   更新連番
        strPtData(8) = ComboBox3.Text & ""                      '   入力者

        '---------------------------------------------------------
        '   スコアデータ整理
        '---------------------------------------------------------
        strScoreData(1) = ""
        ' Each row becomes column 0, a comma, column 10 and a closing bracket, appended with no
        ' other separator: rows ("1","2") and ("3","0") give "1,2]3,0]". An empty list leaves "".
        ' These loops run outside the Try, so every row must have at least 13 subitems (index 12
        ' is read below) or an unhandled error is raised.
        intCnt = ListView1.Items.Count
        If intCnt >= 1 Then
            For intIdx = 0 To intCnt - 1
                strScoreData(1) = strScoreData(1) & ListView1.Items(intIdx).SubItems(0).Text & "," & ListView1.Items(intIdx).SubItems(10).Text & "]"
            Next
        End If
        strScoreData(2) = ""
        ' Same packing as above, applied to ListView2.
        intCnt = ListView2.Items.Count
        If intCnt >= 1 Then
            For intIdx = 0 To intCnt - 1
                strScoreData(2) = strScoreData(2) & ListView2.Items(intIdx).SubItems(0).Text & "," & ListView2.Items(intIdx).SubItems(10).Text & "]"
            Next
        End If

        strScoreData(4) = ""
        ' Slot 4 joins column 0 directly to column 12 with no comma and ends each row with "]_]":
        ' rows ("1","a") and ("2","b") give "1a]_]2b]_]".
        intCnt = ListView1.Items.Count
        If intCnt >= 1 Then
            For intIdx = 0 To intCnt - 1
                strScoreData(4) = strScoreData(4) & ListView1.Items(intIdx).SubItems(0).Text & ListView1.Items(intIdx).SubItems(12).Text & "]_]"
            Next
        End If

        ' ZainFlg is "1" only when ComboBox2 reads exactly 外泊, and "0" for any other text,
        ' including empty.
        strZainFlg = "0"
        Select Case ComboBox2.Text
            Case "外泊"
                strZainFlg = "1"
        End Select

        ' On a 外泊 day the A list string, detail string and total are blanked, and TextBox23 is
        ' cleared on screen too. The stored row then keeps only the patient data, date, flag and
        ' input nurse.
        If strZainFlg = "1" Then
            strScoreData(1) = ""
            strScoreData(4) = ""
            TextBox23.Text = ""
            strPtData(6) = ""
        End If

        '---------------------------------------------------------
        '   登録処理
        '---------------------------------------------------------
        strKey = TextBox27.Text & ""
        ' The lookup key and the saved Kensa_Ymd both use this eight-digit text, so repeated saves
        ' for one patient on one day reach the same row.
        strYmd = Format(DateTimePicker2.Value, "yyyyMMdd")

        intCnt = ListView4.SelectedItems.Count
        If intCnt >= 1 Then
            ' The admission date comes from the selected row of ListView4. When no row is
            ' selected, no admission-date check is made at all.
            strTarget = ListView4.SelectedItems(0).SubItems(2).Text & ""         '   日付（入院日）
            ' This is a plain string comparison. It follows date order when both values are
            ' eight-digit yyyyMMdd text, because the year, month and day digits sit in fixed
            ' positions with the most significant first. On failure the handler returns before any
            ' database work.
            If strYmd < strTarget Then
                MsgBox("入院日より前の日付に対しては登録できません。")
                Exit Sub
            End If
        End If

        ' With no patient ID there is nothing to key on, so the handler returns silently. The
        ' packing above has already run by then, and on a 外泊 day TextBox23 has already been
        ' cleared.
        If Len(strKey) = 0 Then
            Exit Sub
        End If
        ' Connection and command are created before the Try so the Catch can call cnn.Close. Close
        ' on a connection that never opened does not throw.
        cnn = New OleDb.OleDbConnection
        cmd = New OleDb.OleDbCommand

        Try
            ' Used only for the insert and update; the probe SELECT spells the table name
            ' directly, so both must change together.
            strTableName = "T_NSDATA04"

            cnn.ConnectionString = gstrConnKangodoTRANS
            cmd.Connection = cnn

            ' Existence probe: only whether any matching row exists is used, not its contents.
            cmd.CommandText = "SELECT * FROM T_NSDATA04 Where Kanja_ID = ? And Kensa_Ymd = ?"
            ' Bound before Open. OleDb matches ? placeholders by position, so the ID must come
            ' before the date.
            Call SetSqlParameters(cmd, strKey, strYmd)
            cnn.Open()

            dtr = cmd.ExecuteReader()
            strMode = "00"
            ' "00" means insert and "01" means update; the initial "00" is overwritten on both
            ' branches.
            If dtr.HasRows = False Then
                '   データ存在しない場合 〇追加処理
                strMode = "00"
            Else
                '   データ存在する場合 〇更新処理
                strMode = "01"
            End If
            ' The reader must be closed before the same command and connection run the next
            ' statement, because OleDb allows only one open reader per connection.
            dtr.Close()

            If strMode = "00" Then
                '   新規追加
                cmd.CommandText = "INSERT INTO " & strTableName & " (Kanja_ID,Kanja_NameK,Kanja_NameA,Kanja_Birth,Kanja_Gend,Kensa_Ymd,KangoData01,KangoData04,ATen,ZerojiCnt,ZainFlg,InputNurse)" _
                    & " VALUES (?,?,?,?,?,?,?,?,?,?,?,?)"
                ' Twelve values in column order: ID, kanji name, kana name, birthday, gender,
                ' date, list string, detail string, total, empty ZerojiCnt, flag, nurse.
                Call SetSqlParameters(cmd, strPtData(1), strPtData(2), strPtData(3), strPtData(4), strPtData(5), strYmd,
                                      strScoreData(1), strScoreData(4), strPtData(6), strPtData(7), strZainFlg, strPtData(8))
                cmd.ExecuteNonQuery()
            Else
                ' データ更新
                cmd.CommandText = "UPDATE " & strTableName & " SET " _
                    & "Kanja_ID = ?" _
                    & ",Kanja_NameK = ?" _
                    & ",Kanja_NameA = ?" _
                    & ",Kanja_Birth = ?" _
                    & ",Kanja_Gend = ?" _
                    & ",Kensa_Ymd = ?" _
                    & ",KangoData01 = ?" _
                    & ",KangoData04 = ?" _
                    & ",ATen = ?" _
                    & ",ZerojiCnt = ?" _
                    & ",ZainFlg = ?" _
                    & ",InputNurse = ?" _
                    & " WHERE Kanja_ID = ? And Kensa_Ymd = ?"
                ' Fourteen values: the twelve SET values, then the ID and date for the WHERE
                ' clause. Kanja_ID and Kensa_Ymd are rewritten with the same text the WHERE
                ' matched, because both come from TextBox27 and the same date.
                Call SetSqlParameters(cmd, strPtData(1), strPtData(2), strPtData(3), strPtData(4), strPtData(5), strYmd,
                                      strScoreData(1), strScoreData(4), strPtData(6), strPtData(7), strZainFlg, strPtData(8),
                                      strKey, strYmd)
                cmd.ExecuteNonQuery()
            End If
            cnn.Close()
            ' FrmMsg is positioned through the shared gintMsgLocation slots, offset from this
            ' form's Top and Left, and its text is set through gstrMsgContents before Show.
            gintMsgLocation(1) = Me.Top + 500
            gintMsgLocation(2) = Me.Left + 800
            gstrMsgContents = "A分類登録しました。"
            FrmMsg.Show()
        Catch ErrMessage
            ' Any failure in opening, probing or writing lands here. The connection is closed and
            ' a fixed SQL error message is shown in the same position as the success message.
            cnn.Close()
            gintMsgLocation(1) = Me.Top + 500
            gintMsgLocation(2) = Me.Left + 800
            gstrMsgContents = "SQLアクセスエラー" & vbCrLf & "システム管理者のご連絡下さい。"
            FrmMsg.Show()
        End Try

    End Sub

    '   登録
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        ' Saves the B category the same way as the A save. Here both the list string and the
        ' detail string come from ListView2 and the total from TextBox24, written to KangoData02,
        ' KangoData05 and BTen.
        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        Dim dtr As OleDbDataReader
        Dim intIdx As Integer = 0
        Dim intCnt As Integer = 0
        Dim strScoreData(10) As String          ' スコア用
        Dim strPtData(10) As String             ' 患者用
        Dim strMode As String
        Dim strKey As String
        Dim strYmd As String
        Dim strTarget As String
        Dim strTableName As String
        Dim strZainFlg As String
        Dim ErrMessage As Exception

        '---------------------------------------------------------
        '   初期処理
        '---------------------------------------------------------

        '   患者情報セット
        Call SetFromFrame("BB")       '   画面⇒変数
        ' Same patient fields as the A save, read after SetFromFrame("BB").
        strPtData(1) = TextBox27.Text & ""                      '   ID
        strPtData(2) = TextBox28.Text & ""                      '   氏名（漢字）
        strPtData(3) = TextBox29.Text & ""                      '   氏名（カナ）
        strPtData(4) = Replace(TextBox31.Text & "", "/", "")    '   誕生日
        strPtData(5) = TextBox30.Text & ""                      '   性別
        ' TextBox24 holds the B total, which is saved to BTen.
        strPtData(6) = TextBox24.Text & ""
        strPtData(7) = ""                                       '   更新連番
        strPtData(8) = ComboBox3.Text & ""                      '   入力者
        '---------------------------------------------------------
        '   スコアデータ整理
        '---------------------------------------------------------
        strScoreData(1) = ""
        intCnt = ListView1.Items.Count
        If intCnt >= 1 Then
            For intIdx = 0 To intCnt - 1
                strScoreData(1) = strScoreData(1) & ListView1.Items(intIdx).SubItems(0).Text & "," & ListView1.Items(intIdx).SubItems(10).Text & "]"
            Next
        End If
        strScoreData(2) = ""
        intCnt = ListView2.Items.Count
        If intCnt >= 1 Then
            For intIdx = 0 To intCnt - 1
                strScoreData(2) = strScoreData(2) & ListView2.Items(intIdx).SubItems(0).Text & "," & ListView2.Items(intIdx).SubItems(10).Text & "]"
            Next
        End If


        strScoreData(4) = ""
        ' Unlike the A save, slot 4 here is built from ListView2, in the same "]_]" format.
        intCnt = ListView2.Items.Count
        If intCnt >= 1 Then
            For intIdx = 0 To intCnt - 1
                strScoreData(4) = strScoreData(4) & ListView2.Items(intIdx).SubItems(0).Text & ListView2.Items(intIdx).SubItems(12).Text & "]_]"
            Next
        End If

        strZainFlg = "0"
        Select Case ComboBox2.Text
            Case "外泊"
                strZainFlg = "1"
        End Select

        ' On 外泊 the B list string, detail string and total are blanked, including TextBox24 on
        ' screen.
        If strZainFlg = "1" Then
            strScoreData(2) = ""
            strScoreData(4) = ""
            TextBox24.Text = ""
            strPtData(6) = ""
        End If

        '---------------------------------------------------------
        '   登録処理
        '---------------------------------------------------------
        strKey = TextBox27.Text & ""
        strYmd = Format(DateTimePicker2.Value, "yyyyMMdd")
        ' Same admission-date guard as the A save: an eight-digit text comparison against column 2
        ' of the selected ListView4 row, skipped when no row is selected.
        intCnt = ListView4.SelectedItems.Count
        If intCnt >= 1 Then
            strTarget = ListView4.SelectedItems(0).SubItems(2).Text & ""         '   日付（入院日）
            If strYmd < strTarget Then
                MsgBox("入院日より前の日付に対しては登録できません。")
                Exit Sub
            End If
        End If
        If Len(strKey) = 0 Then
            Exit Sub
        End If
        cnn = New OleDb.OleDbConnection
        cmd = New OleDb.OleDbCommand

        Try
            strTableName = "T_NSDATA04"

            cnn.ConnectionString = gstrConnKangodoTRANS
            cmd.Connection = cnn

            cmd.CommandText = "SELECT * FROM T_NSDATA04 Where Kanja_ID = ? And Kensa_Ymd = ?"
            Call SetSqlParameters(cmd, strKey, strYmd)
            cnn.Open()

            dtr = cmd.ExecuteReader()
            strMode = "00"
            If dtr.HasRows = False Then
                '   データ存在しない場合 〇追加処理
                strMode = "00"
            Else
                '   データ存在する場合 〇更新処理
                strMode = "01"
            End If
            dtr.Close()

            If strMode = "00" Then
                '   新規追加
                cmd.CommandText = "INSERT INTO " & strTableName & " (Kanja_ID,Kanja_NameK,Kanja_NameA,Kanja_Birth,Kanja_Gend,Kensa_Ymd,KangoData02,KangoData05,BTen,ZerojiCnt,ZainFlg,InputNurse)" _
                   & " VALUES (?,?,?,?,?,?,?,?,?,?,?,?)"
                ' Slot 2 (ListView2) goes to KangoData02 and slot 4 goes to KangoData05; the other
                ' ten values follow the A save's order.
                Call SetSqlParameters(cmd, strPtData(1), strPtData(2), strPtData(3), strPtData(4), strPtData(5), strYmd,
                                      strScoreData(2), strScoreData(4), strPtData(6), strPtData(7), strZainFlg, strPtData(8))

                cmd.ExecuteNonQuery()
            Else
                ' データ更新
                cmd.CommandText = "UPDATE " & strTableName & " SET " _
                    & "Kanja_ID = ?" _
                    & ",Kanja_NameK = ?" _
                    & ",Kanja_NameA = ?" _
                    & ",Kanja_Birth = ?" _
                    & ",Kanja_Gend = ?" _
                    & ",Kensa_Ymd = ?" _
                    & ",KangoData02 = ?" _
                    & ",KangoData05 = ?" _
                    & ",BTen = ?" _
                    & ",ZerojiCnt = ?" _
                    & ",ZainFlg = ?" _
                    & ",InputNurse = ?" _
                    & " WHERE Kanja_ID = ? And Kensa_Ymd = ?"
                ' Same order as the insert, followed by the ID and date for WHERE.
                Call SetSqlParameters(cmd, strPtData(1), strPtData(2), strPtData(3), strPtData(4), strPtData(5), strYmd,
                                      strScoreData(2), strScoreData(4), strPtData(6), strPtData(7), strZainFlg, strPtData(8),
                                      strKey, strYmd)
                cmd.ExecuteNonQuery()
            End If
            cnn.Close()
            gintMsgLocation(1) = Me.Top + 500
            gintMsgLocation(2) = Me.Left + 800
            gstrMsgContents = "B分類登録しました。"
            FrmMsg.Show()
        Catch ErrMessage
            cnn.Close()
            gintMsgLocation(1) = Me.Top + 500
            gintMsgLocation(2) = Me.Left + 800
            gstrMsgContents = "SQLアクセスエラー" & vbCrLf & "システム管理者のご連絡下さい。"
            FrmMsg.Show()
        End Try
    End Sub

    '   登録
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles Button14.Click
        ' Saves the C category: ListView3 supplies both packed strings and TextBox25 the total,
        ' written to KangoData03, KangoData06 and CTen.
        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        Dim dtr As OleDbDataReader
        Dim intIdx As Integer = 0
        Dim intCnt As Integer = 0
        Dim strScoreData(10) As String          ' スコア用
        Dim strPtData(10) As String             ' 患者用
        Dim strMode As String
        Dim strKey As String
        Dim strYmd As String
        Dim strTarget As String
        Dim strTableName As String
        Dim strZainFlg As String
        Dim ErrMessage As Exception

        '---------------------------------------------------------
        '   初期処理
        '---------------------------------------------------------

        '   患者情報セット
        Call SetFromFrame("CC")       '   画面⇒変数
        strPtData(1) = TextBox27.Text & ""                      '   ID
        strPtData(2) = TextBox28.Text & ""                      '   氏名（漢字）
        strPtData(3) = TextBox29.Text & ""                      '   氏名（カナ）
        strPtData(4) = Replace(TextBox31.Text & "", "/", "")    '   誕生日
        strPtData(5) = TextBox30.Text & ""                      '   性別
        ' TextBox25 holds the C total, which is saved to CTen.
        strPtData(6) = TextBox25.Text & ""
        strPtData(7) = ""                                       '   更新連番
        strPtData(8) = ComboBox3.Text & ""                      '   入力者
        '---------------------------------------------------------
        '   スコアデータ整理
        '---------------------------------------------------------
        strScoreData(2) = ""
        ' ListView3 rows are packed into slot 2 as column 0, a comma, column 10 and "]".
        intCnt = ListView3.Items.Count
        If intCnt >= 1 Then
            For intIdx = 0 To intCnt - 1
                strScoreData(2) = strScoreData(2) & ListView3.Items(intIdx).SubItems(0).Text & "," & ListView3.Items(intIdx).SubItems(10).Text & "]"
            Next
        End If

        strScoreData(4) = ""
        ' The C detail string uses the same "]_]" format as the other saves.
        intCnt = ListView3.Items.Count
        If intCnt >= 1 Then
            For intIdx = 0 To intCnt - 1
                strScoreData(4) = strScoreData(4) & ListView3.Items(intIdx).SubItems(0).Text & ListView3.Items(intIdx).SubItems(12).Text & "]_]"
            Next
        End If

        strZainFlg = "0"
        Select Case ComboBox2.Text
            Case "外泊"
                strZainFlg = "1"
        End Select

        ' On 外泊 the C strings and total are blanked, TextBox25 included.
        If strZainFlg = "1" Then
            strScoreData(2) = ""
            strScoreData(4) = ""
            TextBox25.Text = ""
            strPtData(6) = ""
        End If

        '---------------------------------------------------------
        '   登録処理
        '---------------------------------------------------------
        strKey = TextBox27.Text & ""
        strYmd = Format(DateTimePicker2.Value, "yyyyMMdd")
        ' Same admission-date guard as the other saves.
        intCnt = ListView4.SelectedItems.Count
        If intCnt >= 1 Then
            strTarget = ListView4.SelectedItems(0).SubItems(2).Text & ""         '   日付（入院日）
            If strYmd < strTarget Then
                MsgBox("入院日より前の日付に対しては登録できません。")
                Exit Sub
            End If
        End If
        If Len(strKey) = 0 Then
            Exit Sub
        End If
        cnn = New OleDb.OleDbConnection
        cmd = New OleDb.OleDbCommand

        Try
            strTableName = "T_NSDATA04"

            cnn.ConnectionString = gstrConnKangodoTRANS
            cmd.Connection = cnn

            cmd.CommandText = "SELECT * FROM T_NSDATA04 Where Kanja_ID = ? And Kensa_Ymd = ?"
            Call SetSqlParameters(cmd, strKey, strYmd)
            cnn.Open()

            dtr = cmd.ExecuteReader()
            strMode = "00"
            If dtr.HasRows = False Then
                '   データ存在しない場合 〇追加処理
                strMode = "00"
            Else
                '   データ存在する場合 〇更新処理
                strMode = "01"
            End If
            dtr.Close()

            If strMode = "00" Then
                '   新規追加
                cmd.CommandText = "INSERT INTO " & strTableName & " (Kanja_ID,Kanja_NameK,Kanja_NameA,Kanja_Birth,Kanja_Gend,Kensa_Ymd,KangoData03,KangoData06,CTen,ZerojiCnt,ZainFlg,InputNurse)" _
                 & " VALUES (?,?,?,?,?,?,?,?,?,?,?,?)"
                ' Slot 2 goes to KangoData03 and slot 4 goes to KangoData06.
                Call SetSqlParameters(cmd, strPtData(1), strPtData(2), strPtData(3), strPtData(4), strPtData(5), strYmd,
                                      strScoreData(2), strScoreData(4), strPtData(6), strPtData(7), strZainFlg, strPtData(8))

                cmd.ExecuteNonQuery()
            Else
                ' データ更新
                cmd.CommandText = "UPDATE " & strTableName & " SET " _
                    & "Kanja_ID = ?" _
                    & ",Kanja_NameK = ?" _
                    & ",Kanja_NameA = ?" _
                    & ",Kanja_Birth = ?" _
                    & ",Kanja_Gend = ?" _
                    & ",Kensa_Ymd = ?" _
                    & ",KangoData03 = ?" _
                    & ",KangoData06 = ?" _
                    & ",CTen = ?" _
                    & ",ZerojiCnt = ?" _
                    & ",ZainFlg = ?" _
                    & ",InputNurse = ?" _
                    & " WHERE Kanja_ID = ? And Kensa_Ymd = ?"
                ' Fourteen values; the last two feed the WHERE clause.
                Call SetSqlParameters(cmd, strPtData(1), strPtData(2), strPtData(3), strPtData(4), strPtData(5), strYmd,
                                      strScoreData(2), strScoreData(4), strPtData(6), strPtData(7), strZainFlg, strPtData(8),
                                      strKey, strYmd)
                cmd.ExecuteNonQuery()
            End If
            cnn.Close()
            gintMsgLocation(1) = Me.Top + 500
            gintMsgLocation(2) = Me.Left + 800
            gstrMsgContents = "C分類登録しました。"
            FrmMsg.Show()
        Catch ErrMessage
            cnn.Close()
            gintMsgLocation(1) = Me.Top + 500
            gintMsgLocation(2) = Me.Left + 800
            gstrMsgContents = "SQLアクセスエラー" & vbCrLf & "システム管理者のご連絡下さい。"
            FrmMsg.Show()
        End Try
    End Sub

    '   SQLパラメータを順番に設定
    Private Sub SetSqlParameters(ByVal cmd As OleDbCommand, ByVal ParamArray values() As String)
        ' Clearing first lets one command be reused: the probe's two parameters must not stay in
        ' place when the insert or update binds its own list.
        cmd.Parameters.Clear()
        For intIdx As Integer = 0 To values.Length - 1
            ' The names p0, p1 and so on are only labels, because OleDb binds by the order in
            ' which parameters are added, so values must follow the ? order. Each value goes in as
            ' a String, and the provider converts it to the column type.
            cmd.Parameters.AddWithValue("p" & intIdx, values(intIdx))
        Next
    End Sub

    '　　点数部分ラベルクリック

    '----------------------------------------------------------------------------------------------------------------------
    Private Sub ListView3_Click(sender As Object, e As System.EventArgs) Handles ListView3.Click
        ' Toggles GroupBox18. Opening it hides GroupBox1 and GroupBox10, so at most one of the
        ' three panels is shown after any of these clicks.
        If GroupBox18.Visible Then
            GroupBox18.Visible = False
        Else
            GroupBox18.Visible = True
            GroupBox1.Visible = False
            GroupBox10.Visible = False
        End If
    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    Private Sub ListView1_Click(sender As Object, e As System.EventArgs) Handles ListView1.Click
        ' Toggles GroupBox1. Closing it also hides ListBox1, and opening it hides the other two
        ' panels.
        If GroupBox1.Visible Then
            GroupBox1.Visible = False
            ListBox1.Visible = False
        Else
            GroupBox1.Visible = True
            GroupBox18.Visible = False
            GroupBox10.Visible = False
        End If
    End Sub

    '----------------------------------------------------------------------------------------------------------------------
    Private Sub ListView2_Click(sender As Object, e As System.EventArgs) Handles ListView2.Click
        ' Toggles GroupBox10, hiding GroupBox1 and GroupBox18 when it opens.
        If GroupBox10.Visible Then
            GroupBox10.Visible = False
        Else
            GroupBox10.Visible = True
            GroupBox1.Visible = False
            GroupBox18.Visible = False
        End If
    End Sub

    '   ラジオボタン５
    '-------------------------------------------------------------------------------------------------
    Private Sub RadioButton5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton5.CheckedChanged
        ' CheckedChanged fires on the button being checked and on the one being unchecked, so both
        ' get their color: pink when checked, pale yellow otherwise.
        With RadioButton5
            If .Checked = True Then
                .BackColor = Color.FromArgb(255, 128, 255)
            Else
                .BackColor = Color.FromArgb(255, 255, 192)
            End If
        End With
        ' Any change empties and hides ListBox1, so a comment list built for one choice does not
        ' stay open after another choice is made.
        ListBox1.Items.Clear()
        ListBox1.Visible = False
    End Sub

    '   ラジオボタン６
    '-------------------------------------------------------------------------------------------------
    Private Sub RadioButton6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton6.CheckedChanged
        ' Same coloring and ListBox1 reset as RadioButton5.
        With RadioButton6
            If .Checked = True Then
                .BackColor = Color.FromArgb(255, 128, 255)
            Else
                .BackColor = Color.FromArgb(255, 255, 192)
            End If
        End With
        ListBox1.Items.Clear()
        ListBox1.Visible = False
    End Sub

    '   ラジオボタン７
    '-------------------------------------------------------------------------------------------------
    Private Sub RadioButton7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton7.CheckedChanged
        ' Same coloring and ListBox1 reset as RadioButton5.
        With RadioButton7
            If .Checked = True Then
                .BackColor = Color.FromArgb(255, 128, 255)
            Else
                .BackColor = Color.FromArgb(255, 255, 192)
            End If
        End With
        ListBox1.Items.Clear()
        ListBox1.Visible = False
    End Sub

    '   ラジオボタン８
    '-------------------------------------------------------------------------------------------------
    Private Sub RadioButton8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton8.CheckedChanged
        ' Same coloring and ListBox1 reset as RadioButton5.
        With RadioButton8
            If .Checked = True Then
                .BackColor = Color.FromArgb(255, 128, 255)
            Else
                .BackColor = Color.FromArgb(255, 255, 192)
            End If
        End With
        ListBox1.Items.Clear()
        ListBox1.Visible = False
    End Sub

    '   ラジオボタン９
    '-------------------------------------------------------------------------------------------------
    Private Sub RadioButton9_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton9.CheckedChanged
        ' Same coloring and ListBox1 reset as RadioButton5.
        With RadioButton9
            If .Checked = True Then
                .BackColor = Color.FromArgb(255, 128, 255)
            Else
                .BackColor = Color.FromArgb(255, 255, 192)
            End If
        End With
        ListBox1.Items.Clear()
        ListBox1.Visible = False
    End Sub

    '   ラジオボタンを初期化
    Public Sub ResetRadioButton()
        '   起床時
        RadioButton1.Checked = True
        ' Each assignment that changes a button raises its CheckedChanged, so resetting
        ' RadioButton5, 7 or 9 also empties and hides ListBox1. A button that is already checked
        ' raises no event.
        RadioButton3.Checked = True
        RadioButton5.Checked = True
        RadioButton7.Checked = True
        RadioButton9.Checked = True
        '   16時
        RadioButton11.Checked = True
        RadioButton13.Checked = True
        RadioButton15.Checked = True
        RadioButton17.Checked = True
        RadioButton20.Checked = True
        '   日中
        RadioButton23.Checked = True
        RadioButton25.Checked = True
        RadioButton28.Checked = True
        RadioButton31.Checked = True
        RadioButton33.Checked = True
        RadioButton35.Checked = True
        RadioButton37.Checked = True
        RadioButton39.Checked = True
        RadioButton41.Checked = True
        RadioButton43.Checked = True
        RadioButton45.Checked = True
        RadioButton47.Checked = True
    End Sub

    '   テキストボックス１６
    '---------------------------------------------------------------------------------------------------------
    Private Sub TextBox16_Click(sender As System.Object, e As System.EventArgs) Handles TextBox16.Click
        Dim intWork As Integer
        ' Shows ListBox3 only when it already holds items and RadioButton36 is checked, and hides
        ' it when it is empty. This handler never fills the list.
        intWork = ListBox3.Items.Count
        If intWork = 0 Then
            ListBox3.Visible = False
        Else
            If RadioButton36.Checked Then
                ListBox3.Visible = True
            End If
        End If
    End Sub

    '   テキストボックス１７
    '---------------------------------------------------------------------------------------------------------
    Private Sub TextBox17_Click(sender As System.Object, e As System.EventArgs) Handles TextBox17.Click
        Dim intWork As Integer
        ' Same rule as TextBox16, paired with RadioButton38.
        intWork = ListBox3.Items.Count
        If intWork = 0 Then
            ListBox3.Visible = False
        Else
            If RadioButton38.Checked Then
                ListBox3.Visible = True
            End If
        End If
    End Sub

    '   テキストボックス１８
    '---------------------------------------------------------------------------------------------------------
    Private Sub TextBox18_Click(sender As System.Object, e As System.EventArgs) Handles TextBox18.Click
        Dim intWork As Integer
        ' Same rule, paired with RadioButton40.
        intWork = ListBox3.Items.Count
        If intWork = 0 Then
            ListBox3.Visible = False
        Else
            If RadioButton40.Checked Then
                ListBox3.Visible = True
            End If
        End If
    End Sub

    '   テキストボックス１９
    '---------------------------------------------------------------------------------------------------------
    Private Sub TextBox19_Click(sender As System.Object, e As System.EventArgs) Handles TextBox19.Click
        Dim intWork As Integer
        ' Same rule, paired with RadioButton42.
        intWork = ListBox3.Items.Count
        If intWork = 0 Then
            ListBox3.Visible = False
        Else
            If RadioButton42.Checked Then
                ListBox3.Visible = True
            End If
        End If
    End Sub

    '   テキストボックス２０
    '---------------------------------------------------------------------------------------------------------
    Private Sub TextBox20_Click(sender As System.Object, e As System.EventArgs) Handles TextBox20.Click
        Dim intWork As Integer
        ' Same rule, paired with RadioButton44.
        intWork = ListBox3.Items.Count
        If intWork = 0 Then
            ListBox3.Visible = False
        Else
            If RadioButton44.Checked Then
                ListBox3.Visible = True
            End If
        End If
    End Sub

    '   テキストボックス２１
    '---------------------------------------------------------------------------------------------------------
    Private Sub TextBox21_Click(sender As System.Object, e As System.EventArgs) Handles TextBox21.Click
        Dim intWork As Integer
        ' Same rule, paired with RadioButton46.
        intWork = ListBox3.Items.Count
        If intWork = 0 Then
            ListBox3.Visible = False
        Else
            If RadioButton46.Checked Then
                ListBox3.Visible = True
            End If
        End If
    End Sub

    '   テキストボックス２２
    '---------------------------------------------------------------------------------------------------------
    Private Sub TextBox22_Click(sender As System.Object, e As System.EventArgs) Handles TextBox22.Click
        Dim intWork As Integer
        ' Same rule, paired with RadioButton48.
        intWork = ListBox3.Items.Count
        If intWork = 0 Then
            ListBox3.Visible = False
        Else
            If RadioButton48.Checked Then
                ListBox3.Visible = True
            End If
        End If
    End Sub

    '   テキストボックス１
    '----------------------------------------------------------------------------------------------------
    Private Sub TextBox1_Click(sender As Object, e As EventArgs) Handles TextBox1.Click
        Dim intWork As Integer
        ' When RadioButton2 is checked, SetCmntToList1 is called with code 1001 before the list
        ' count is read. Otherwise ListBox1 is emptied, so the count check below hides it.
        If RadioButton2.Checked Then
            Call SetCmntToList1("1001") '   1001（姿勢変換）コメント取得
            ' Height in pixels for this code's list; TextBox7 uses 180.
            ListBox1.Height = 56        '   入力項目数によって高さを調整
        Else
            ListBox1.Items.Clear()      '   ほかのラジオボタンが選択されている場合
        End If
        intWork = ListBox1.Items.Count
        If intWork = 0 Then
            ListBox1.Visible = False
        Else
            If RadioButton2.Checked = True Then
                ListBox1.Visible = True
                ' Set only when the list is actually shown, recording which field opened ListBox1:
                ' "01" to "08" across TextBox1 to TextBox8.
                gstrTxtMode = "01"    '   ボタン種別保存　01…1.姿勢変換用　02…
            End If
        End If
    End Sub

    '   テキストボックス２
    '----------------------------------------------------------------------------------------------------
    Private Sub TextBox2_Click(sender As System.Object, e As System.EventArgs) Handles TextBox2.Click
        Dim intWork As Integer
        ' Emptying ListBox1 first leaves a count of 0, so the check below hides the list and
        ' gstrTxtMode keeps its earlier value.
        ListBox1.Items.Clear()      '   ほかのラジオボタンが選択されている場合
        intWork = ListBox1.Items.Count
        If intWork = 0 Then
            ListBox1.Visible = False
        Else
            If RadioButton4.Checked = True Then
                ListBox1.Visible = True
                gstrTxtMode = "02"    '   ボタン種別保存　01…1.姿勢変換用　02…
            End If
        End If
    End Sub

    '   テキストボックス３
    '----------------------------------------------------------------------------------------------------
    Private Sub TextBox3_Click(sender As System.Object, e As System.EventArgs) Handles TextBox3.Click
        Dim intWork As Integer
        ListBox1.Items.Clear()      '   ほかのラジオボタンが選択されている場合
        intWork = ListBox1.Items.Count
        If intWork = 0 Then
            ListBox1.Visible = False
        Else
            If RadioButton6.Checked = True Then
                ListBox1.Visible = True
                gstrTxtMode = "03"    '   ボタン種別保存　01…1.姿勢変換用　02…
            End If
        End If
    End Sub

    '   テキストボックス４
    '----------------------------------------------------------------------------------------------------
    Private Sub TextBox4_Click(sender As System.Object, e As System.EventArgs) Handles TextBox4.Click
        Dim intWork As Integer
        ListBox1.Items.Clear()      '   ほかのラジオボタンが選択されている場合
        intWork = ListBox1.Items.Count
        If intWork = 0 Then
            ListBox1.Visible = False
        Else
            If RadioButton8.Checked = True Then
                ListBox1.Visible = True
                gstrTxtMode = "04"    '   ボタン種別保存　01…1.姿勢変換用　02…
            End If
        End If
    End Sub

    '   テキストボックス５
    '----------------------------------------------------------------------------------------------------
    Private Sub TextBox5_Click(sender As System.Object, e As System.EventArgs) Handles TextBox5.Click
        Dim intWork As Integer
        ListBox1.Items.Clear()      '   ほかのラジオボタンが選択されている場合
        intWork = ListBox1.Items.Count
        If intWork = 0 Then
            ListBox1.Visible = False
        Else
            If RadioButton10.Checked = True Then
                ListBox1.Visible = True
                gstrTxtMode = "05"    '   ボタン種別保存　01…1.姿勢変換用　02…
            End If
        End If
    End Sub

    '   テキストボックス６
    '----------------------------------------------------------------------------------------------------
    Private Sub TextBox6_Click(sender As System.Object, e As System.EventArgs) Handles TextBox6.Click
        Dim intWork As Integer
        ListBox1.Items.Clear()      '   ほかのラジオボタンが選択されている場合
        intWork = ListBox1.Items.Count
        If intWork = 0 Then
            ListBox1.Visible = False
        Else
            If RadioButton12.Checked = True Then
                ListBox1.Visible = True
                gstrTxtMode = "06"    '   ボタン種別保存　01…1.姿勢変換用　02…
            End If
        End If
    End Sub

    '   テキストボックス７
    '----------------------------------------------------------------------------------------------------
    Private Sub TextBox7_Click(sender As System.Object, e As System.EventArgs) Handles TextBox7.Click
        Dim intWork As Integer
        ' Same as TextBox1, but for RadioButton14 and code 1007, with a taller list.
        If RadioButton14.Checked Then
            Call SetCmntToList1("1007") '   1007（排泄処理）コメント取得
            ListBox1.Height = 180        '   入力項目数によって高さを調整
        Else
            ListBox1.Items.Clear()      '   ほかのラジオボタンが選択されている場合
        End If
        intWork = ListBox1.Items.Count
        If intWork = 0 Then
            ListBox1.Visible = False
        Else
            If RadioButton14.Checked = True Then
                ListBox1.Visible = True
                gstrTxtMode = "07"    '   ボタン種別保存　01…1.姿勢変換用　02…
            End If
        End If
    End Sub

    '   テキストボックス８
    '----------------------------------------------------------------------------------------------------
    Private Sub TextBox8_Click(sender As System.Object, e As System.EventArgs) Handles TextBox8.Click
        Dim intWork As Integer
        ' Same as TextBox2: the list is emptied and then hidden by the count check.
        ListBox1.Items.Clear()      '   ほかのラジオボタンが選択されている場合
        intWork = ListBox1.Items.Count
        If intWork = 0 Then
            ListBox1.Visible = False
        Else
            If RadioButton16.Checked = True Then
                ListBox1.Visible = True
                gstrTxtMode = "08"    '   ボタン種別保存　01…1.姿勢変換用　02…
            End If
        End If
    End Sub

    '   テキストボックス９
    '---------------------------------------------------------------------------------------------------
    Private Sub TextBox9_Click(sender As System.Object, e As System.EventArgs) Handles TextBox9.Click
        Dim intWork As Integer
        ' ListBox2 is shown if it has items and either RadioButton18 or RadioButton19 is checked.
        ' Or evaluates both sides, which does no harm for two property reads.
        intWork = ListBox2.Items.Count
        If intWork = 0 Then
            ListBox2.Visible = False
        Else
            If RadioButton18.Checked Or RadioButton19.Checked Then
                ListBox2.Visible = True
            End If
        End If
    End Sub

End Class
