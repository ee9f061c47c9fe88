' Looks up stay records in table T_NSDATA01 and shows them, either as a list for one patient or as
' the detail fields of one record. Button2 fills ListView4 with every row for the patient ID in
' TextBox27. Clicking a row copies its Satsuei_ID to TextBox36 and its patient ID to TextBox27,
' then fires Button16, which clears the detail fields with ClearTxt1, reloads the record and fires
' Button39. One MonthCalendar1 serves two date boxes, and gstrCalenderMode picks which one
' receives the chosen date. Button37 appends dated lines to TextBox35, and filling TextBox31
' recomputes the age in TextBox32.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the direction of the last ListView4 sort, "01" for ascending and "02" for descending,
    ''' and each header click flips it. Button2 stores "01" while sorting descending, so the first
    ''' header click after a search sorts descending again.
    ''' </summary>
    Private gstrSortMode As String          'ﾘｽﾄﾋﾞｭｰｿｰﾄ用
    ''' <summary>
    ''' Only Label16 sets this in this file, and it sets "02". Any value other than "01" or "02"
    ''' makes MonthCalendar1_DateChanged write nothing.
    ''' </summary>
    Private gstrCalenderMode As String      'カレンダー表示モード  01:有効期間(TextBox33)  02:予定日(TextBox34)

    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button

    ''' <summary>
    ''' Opening the calendar moves it to top 105 and routes picks to TextBox34. Closing it leaves
    ''' the mode unchanged.
    ''' </summary>
    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click
        If MonthCalendar1.Visible = True Then
            MonthCalendar1.Visible = False
        Else
            MonthCalendar1.Visible = True
            MonthCalendar1.Top = 105
            gstrCalenderMode = "02"  'カレンダー表示モード
        End If
    End Sub

    ''' <summary>
    ''' Writes only the first day of the selection, as a 10-character slash date, which is the same
    ''' shape Button16 writes into these boxes.
    ''' </summary>
    Private Sub MonthCalendar1_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        Select Case gstrCalenderMode
            Case "01"
                TextBox33.Text = Format(MonthCalendar1.SelectionRange.Start, "yyyy/MM/dd")
            Case "02"
                TextBox34.Text = Format(MonthCalendar1.SelectionRange.Start, "yyyy/MM/dd")
        End Select

    End Sub

    Private Sub ListView4_Click(sender As Object, e As EventArgs) Handles ListView4.Click
        Dim intI As Integer

        ' An empty list has nothing to load, so the view is left as it is.
        intI = ListView4.Items.Count
        If intI = 0 Then Exit Sub

        ' Resets the screen to the ListView1 page and hides the other lists, buttons and group
        ' boxes. Button12 appears only in licence mode "01".
        Button6.Visible = True
        If gstrLicenseMode = "01" Then Button12.Visible = True
        ListView1.Visible = True
        Button7.Visible = False
        Button13.Visible = False
        ListView2.Visible = False
        Button8.Visible = False
        Button14.Visible = False
        ListView3.Visible = False
        GroupBox1.Visible = False
        GroupBox10.Visible = False
        GroupBox18.Visible = False

        ' Places the three hidden group boxes at the same spot, so whichever one is shown later
        ' appears in one place.
        GroupBox1.Left = 97
        GroupBox1.Top = 99
        GroupBox10.Left = 97
        GroupBox10.Top = 99
        GroupBox18.Left = 97
        GroupBox18.Top = 99

        ListBox1.Visible = False
        ListBox2.Visible = False
        ListBox3.Visible = False

        ' Sets the three scores back to zero and clears and hides the minute field before a new
        ' record loads.
        TextBox23.Text = "0"    'A得点
        TextBox24.Text = "0"    'B得点
        TextBox25.Text = "0"    'C得点
        TextBox26.Text = ""     '０時分単位
        TextBox26.Visible = False

        ' Indexes follow the column order Button2 builds: the item text is NyuDate, SubItems 1 is
        ' Satsuei_ID and SubItems 8 is Kanja_ID. The click handler reads SelectedItems(0), so it
        ' relies on a row being selected.
        TextBox36.Text = ListView4.SelectedItems(0).SubItems(1).Text & ""
        TextBox27.Text = ListView4.SelectedItems(0).SubItems(8).Text & ""

        ' Button16 does the load, using the Satsuei_ID just copied into TextBox36.
        Button16.PerformClick()

    End Sub

    ''' <summary>
    ''' ListView.Sorting compares only the item text, so the clicked column's text is copied into
    ''' SubItems(0) before sorting. The comparison is by text, so a room "10" sorts before "9". The
    ''' first column keeps the copied values until the next search.
    ''' </summary>
    Private Sub ListView4_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView4.ColumnClick
        Dim lngLoopCounter As Integer
        Dim lngItemCount As Integer
        Dim lngColumn As Integer

        lngItemCount = ListView4.Items.Count
        If lngItemCount = 0 Then Exit Sub

        lngColumn = e.Column
        With ListView4
            For lngLoopCounter = 0 To lngItemCount - 1
                .Items(lngLoopCounter).SubItems(0).Text = .Items(lngLoopCounter).SubItems(lngColumn).Text & ""
            Next
        End With

        If gstrSortMode = "01" Then
            gstrSortMode = "02"
            ListView4.Sorting = SortOrder.Descending
        Else
            gstrSortMode = "01"
            ListView4.Sorting = SortOrder.Ascending
        End If

        ListView4.Sort()
        ' Setting Sorting back to None keeps the order Sort() produced and stops later item
        ' changes from re-sorting the list.
        ListView4.Sorting = SortOrder.None

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim intLoopCounter1 As Integer
        Dim lngI As Integer
        Dim strBuff2(20) As String
        Dim strKanjaID As String

        strKanjaID = TextBox27.Text & ""
        ' An empty patient ID leaves the current list untouched.
        If Len(strKanjaID) = 0 Then Exit Sub

        ' The list is hidden while it is cleared and refilled, and shown again once sorted.
        ListView4.Visible = False
        ListView4.Items.Clear()

        lngI = 0
        Using cn2 As New System.Data.OleDb.OleDbConnection()
            '↓追加2016/09/20
            Using cm1 As New System.Data.OleDb.OleDbCommand()
                Using da1 As New System.Data.OleDb.OleDbDataAdapter()

                    Dim ds1 As New DataSet
                    Dim dataTable1 As DataTable
                    Dim dataRow1 As DataRow
                    Dim Query1 As String = "T_NSDATA01"
                    '↑追加

                    cn2.ConnectionString = gstrConnKangodoTRANS
                    '↓修正2016/09/20
                    cm1.Connection = cn2

                    ' OleDb binds parameters by position to the ? marker, so the name "@Kanja_ID"
                    ' matters less than the order of AddWithValue calls.
                    cm1.CommandText = "SELECT * FROM T_NSDATA01 Where Kanja_ID = ?" & _
                                      " ORDER BY NyuDate DESC"
                    cm1.Parameters.AddWithValue("@Kanja_ID", strKanjaID)

                    da1.SelectCommand = cm1
                    da1.Fill(ds1, Query1)
                    dataTable1 = ds1.Tables(Query1)

                    For intLoopCounter1 = 0 To dataTable1.Rows.Count - 1
                        dataRow1 = dataTable1.Rows(intLoopCounter1)

                        strBuff2(1) = dataRow1("TaiinDate").ToString
                        strBuff2(2) = dataRow1("NyuDate").ToString
                        strBuff2(3) = dataRow1("Satsuei_ID").ToString
                        strBuff2(4) = dataRow1("Hosp_Ward").ToString
                        strBuff2(5) = dataRow1("ByouRoom").ToString
                        strBuff2(6) = dataRow1("Kanja_ID").ToString
                        strBuff2(7) = dataRow1("Kanja_NameK").ToString
                        strBuff2(8) = dataRow1("Kanja_NameA").ToString
                        strBuff2(9) = dataRow1("Kanja_Birth").ToString
                        strBuff2(10) = dataRow1("Kanja_Gend").ToString

                        strBuff2(19) = GetRightString("00000" & strBuff2(5), 5)
                        '↑変更2016/09/20

                        With ListView4
                            ' The second argument is an image index. Because the list was just
                            ' cleared, lngI is also the new item's index, so Items(lngI) addresses
                            ' the row just added.
                            .Items.Add(strBuff2(2), lngI)
                            .Items(lngI).SubItems.Add(strBuff2(3))
                            .Items(lngI).SubItems.Add(strBuff2(2))
                            .Items(lngI).SubItems.Add(strBuff2(4))
                            .Items(lngI).SubItems.Add(strBuff2(5))
                            ' The blank subitems keep the column positions fixed, so
                            ' ListView4_Click can find Kanja_ID at SubItems 8.
                            .Items(lngI).SubItems.Add("")
                            .Items(lngI).SubItems.Add("")
                            .Items(lngI).SubItems.Add("")
                            .Items(lngI).SubItems.Add(strBuff2(6))
                            .Items(lngI).SubItems.Add(strBuff2(7))
                            .Items(lngI).SubItems.Add(strBuff2(8))
                            .Items(lngI).SubItems.Add(strBuff2(9))
                            .Items(lngI).SubItems.Add(strBuff2(10))
                            .Items(lngI).SubItems.Add("")
                            .Items(lngI).SubItems.Add("")
                            .Items(lngI).SubItems.Add("")

                        End With

                        lngI = lngI + 1
                    Next
                End Using
            End Using
        End Using

        ' Re-sorts newest first by the item text (NyuDate), matching the SQL ORDER BY, and stores
        ' "01" as the sort state.
        gstrSortMode = "01"
        ListView4.Sorting = SortOrder.Descending
        ListView4.Sort()
        ListView4.Sorting = SortOrder.None

        ListView4.Visible = True
        ' SetNurse runs after the list is visible and filled.
        Call SetNurse()

    End Sub

    Private Sub ListView4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView4.SelectedIndexChanged

    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Dim intLoopCounter1 As Integer
        Dim strBuff2(20) As String
        Dim strSatsueiID As String

        strSatsueiID = TextBox36.Text & ""
        ' With no Satsuei_ID, the fields are not cleared and nothing is queried.
        If Len(strSatsueiID) = 0 Then Exit Sub
        ' Clearing first means any field the record cannot fill stays blank instead of keeping the
        ' previous patient's value.
        Call ClearTxt1()

        ' The buffer is reset so that, when no row matches, every field below sees an empty
        ' string.
        For intLoopCounter1 = 1 To 20
            strBuff2(intLoopCounter1) = ""
        Next

        '↓追加2016/09/14
        Using cn1 As New System.Data.OleDb.OleDbConnection()
            Using cm1 As New System.Data.OleDb.OleDbCommand()
                Using da1 As New System.Data.OleDb.OleDbDataAdapter()

                    Dim ds1 As New DataSet
                    Dim dataTable1 As DataTable
                    Dim dataRow1 As DataRow
                    Dim Query1 As String
                    '↑追加

                    Query1 = "T_NSDATA01"

                    cn1.ConnectionString = gstrConnKangodoTRANS
                    '↓修正2016/09/14
                    cm1.Connection = cn1
                    cm1.CommandText = "SELECT * FROM T_NSDATA01 Where Satsuei_ID = ?"
                    cm1.Parameters.AddWithValue("@Satsuei_ID", strSatsueiID)
                    '↑修正2016/09/14
                    da1.SelectCommand = cm1
                    da1.Fill(ds1, Query1)
                    dataTable1 = ds1.Tables(Query1)
                    '↑追加

                    For intLoopCounter1 = 0 To dataTable1.Rows.Count - 1
                        dataRow1 = dataTable1.Rows(intLoopCounter1)

                        '↓修正2016/09/14
                        strBuff2(1) = dataRow1("TaiinDate").ToString
                        strBuff2(2) = dataRow1("NyuDate").ToString
                        strBuff2(3) = dataRow1("Satsuei_ID").ToString
                        strBuff2(4) = dataRow1("Hosp_Ward").ToString
                        strBuff2(5) = dataRow1("ByouRoom").ToString
                        strBuff2(6) = dataRow1("Kanja_ID").ToString
                        strBuff2(7) = dataRow1("Kanja_NameK").ToString
                        strBuff2(8) = dataRow1("Kanja_NameA").ToString
                        strBuff2(9) = dataRow1("Kanja_Birth").ToString
                        strBuff2(10) = dataRow1("Kanja_Gend").ToString
                        strBuff2(11) = dataRow1("Hosp_WardCode").ToString
                        strBuff2(12) = dataRow1("Tentou").ToString
                        strBuff2(13) = dataRow1("Maint_Ymd").ToString
                        '↑修正2016/09/14

                    Next
                End Using
            End Using
        End Using

        ' Dates are normalised by removing slashes and rebuilding them as YYYY/MM/DD only when
        ' exactly 8 characters remain. Any other length leaves the box blank from ClearTxt1.
        strBuff2(2) = Replace(strBuff2(2), "/", "")
        If Len(strBuff2(2)) = 8 Then
            TextBox33.Text = GetLeftString(strBuff2(2), 4) & "/" & Mid(strBuff2(2), 5, 2) & "/" & GetRightString(strBuff2(2), 2)
        End If

        strBuff2(1) = Replace(strBuff2(1), "/", "")
        If Len(strBuff2(1)) = 8 Then
            TextBox34.Text = GetLeftString(strBuff2(1), 4) & "/" & Mid(strBuff2(1), 5, 2) & "/" & GetRightString(strBuff2(1), 2)
        End If

        ' The ward is shown as "[ward code]ward name". GetRoomNo runs after the ward text is set
        ' and before the room text is set.
        ComboBox5.Text = "[" & strBuff2(11) & "]" & strBuff2(4)
        GetRoomNo()
        ComboBox6.Text = strBuff2(5)

        TextBox27.Text = strBuff2(6)
        TextBox28.Text = strBuff2(7)
        TextBox29.Text = strBuff2(8)
        TextBox30.Text = strBuff2(10)

        strBuff2(9) = Replace(strBuff2(9), "/", "")
        If Len(strBuff2(9)) = 8 Then
            TextBox31.Text = GetLeftString(strBuff2(9), 4) & "/" & Mid(strBuff2(9), 5, 2) & "/" & GetRightString(strBuff2(9), 2)
        End If

        TextBox35.Text = strBuff2(12)
        TextBox37.Text = strBuff2(13)

        ' Button39 runs only after every detail field has been filled.
        Button39.PerformClick()

    End Sub

    ''' <summary>
    ''' Clearing TextBox31 in ClearTxt1 also lands here and blanks TextBox32, so the age is never
    ''' left from an earlier record.
    ''' </summary>
    Private Sub TextBox31_TextChanged(sender As Object, e As EventArgs) Handles TextBox31.TextChanged
        Dim strNow As String
        Dim strBuff1(10) As String

        strBuff1(1) = TextBox31.Text & ""
        ' Accepts both the 10-character slash form and the 8-digit form; the slashes are removed
        ' before the subtraction.
        If Len(strBuff1(1)) = 10 Or Len(strBuff1(1)) = 8 Then
            strNow = Format(Today, "yyyyMMdd")
            ' Subtracting the two yyyyMMdd numbers and dividing by 10000 leaves the year gap in
            ' the integer part. When this year's birthday is still ahead, the month-and-day part
            ' borrows from the year part, so Int gives one year less, for example 20100615 minus
            ' 20000616 is 99999, which gives 9.
            TextBox32.Text = Int((Val(strNow) - Val(Replace(strBuff1(1), "/", ""))) / 10000)
        Else
            TextBox32.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Clears the detail fields only. TextBox36, the Satsuei_ID search key, is kept, so Button16
    ''' can still use it after calling this.
    ''' </summary>
    Public Sub ClearTxt1()
        TextBox33.Text = ""         '有効期間
        TextBox34.Text = ""         '予定日
        ComboBox5.Text = ""         '病棟
        ComboBox6.Text = ""         '病室

        TextBox27.Text = ""         '患者ID
        TextBox28.Text = ""         '漢字名
        TextBox29.Text = ""         'ｶﾅ名  
        TextBox30.Text = ""         '性別  

        TextBox31.Text = ""         '生年月日        

        TextBox35.Text = ""         '検情報?
        TextBox37.Text = ""         '更新日付
    End Sub

    ''' <summary>
    ''' Clears the search key as well as the detail fields.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        ClearTxt1()
        TextBox36.Text = ""

    End Sub

    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles Button37.Click
        Dim strBuff1(10) As String

        strBuff1(10) = TextBox35.Text & ""
        ' The first entry goes in without a leading line break. Later entries go on a new line
        ' after a CRLF, each in the form "[yyyyMMdd]_text", taking the date from DateTimePicker5
        ' and the text from ComboBox7.
        If Len(strBuff1(10)) = 0 Then
            TextBox35.Text = "[" & Format(DateTimePicker5.Value, "yyyyMMdd") & "]_" & ComboBox7.Text

        Else
            TextBox35.Text = TextBox35.Text & vbCrLf & "[" & Format(DateTimePicker5.Value, "yyyyMMdd") & "]_" & ComboBox7.Text

        End If
        ' Button24 fires after every append.
        Button24.PerformClick()

    End Sub

End Class
