' Loads a hospital ward's patients and a set of check items from two Access databases, and shows
' them in the form's list views. PathSet reads the first line of a parameter file beside the
' executable and builds the two global Jet connection strings. AddMonitor reads from the master
' database and Button1_Click reads from the transaction database, so PathSet has to run before
' either of them. AddMonitor sends each check item to one of three category lists (ListView1 to
' ListView3) and also builds a combined grid in ListView5, whose 69 columns InisetLV5 creates.
' SetFromFrame copies radio-button and text-box entries back into the category lists and then
' starts the recalculation routines. Button5_Click only switches which panel is visible.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shows only the third category list (ListView3 with Button8) and hides the first two lists,
    ''' their buttons, three group boxes and three list boxes.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Button6.Visible = False
        Button12.Visible = False
        ListView1.Visible = False

        Button7.Visible = False
        Button13.Visible = False
        ListView2.Visible = False

        Button8.Visible = True
        ' Button14 is made visible only when the global license mode is "01". Nothing here hides
        ' it in any other mode, so it keeps whatever visibility it already had.
        If gstrLicenseMode = "01" Then
            Button14.Visible = True
        End If
        ListView3.Visible = True

        GroupBox1.Visible = False
        GroupBox10.Visible = False
        GroupBox18.Visible = False
        ' All three group boxes are moved to the same point (97, 99). Whichever one is shown later
        ' therefore appears in one shared place.
        GroupBox1.Left = 97
        GroupBox1.Top = 99
        GroupBox10.Left = 97
        GroupBox10.Top = 99
        GroupBox18.Left = 97
        GroupBox18.Top = 99

        ListBox1.Visible = False
        ListBox2.Visible = False
        ListBox3.Visible = False

    End Sub


    ''' <summary>
    ''' Loads the patients of the ward chosen in ComboBox1 into ListView4. A patient is kept only if
    ''' admitted on or before the date in DateTimePicker1 and not due for discharge before it. The
    ''' rows are then sorted by padded room number and SetNurse is called.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim j As Integer
        Dim rtn As Integer
        Dim aryCPX(20) As String
        Dim aryWK(10) As String
        ' Adding "" turns a Nothing text into an empty string. Slot 20 of the work array holds the
        ' combo text so the length test and bracket search work on a real string.
        aryCPX(20) = ComboBox1.Text & ""
        If Len(aryCPX(20)) = 0 Then
            Exit Sub
        End If
        '病棟コードの取得
        Dim strWardCode As String
        strWardCode = ""
        ' The ward code is read from the text between "[" and "]". For "[12]East", InStr gives 4,
        ' the left 3 characters are "[12", and removing "[" leaves "12". A "]" at position 1 or 2,
        ' or no "]" at all, gives no code.
        rtn = InStr(aryCPX(20), "]")
        If rtn >= 3 Then
            strWardCode = GetLeftString(aryCPX(20), rtn - 1)
            strWardCode = Replace(strWardCode, "[", "")
        End If
        ' With no ward code the method returns before ListView4 is hidden or cleared, so the
        ' previous patient list stays on screen.
        If Len(strWardCode) = 0 Then
            Exit Sub
        End If
        ' The list is hidden while it is rebuilt and is shown again only after sorting. Clearing
        ' it first lets the counter j match each new row's index.
        ListView4.Visible = False
        ListView4.Items.Clear()
        Dim strToday As String
        ' The selected day is formatted as yyyyMMdd, so comparing it as a plain string to
        ' 8-character dates from the table orders them the same way as comparing the dates.
        strToday = Format(DateTimePicker1.Value, "yyyyMMdd")
        j = 0
        Using cn As New System.Data.OleDb.OleDbConnection
            Using cm As New System.Data.OleDb.OleDbCommand
                Using da As New System.Data.OleDb.OleDbDataAdapter
                    Dim ds As New DataSet
                    Dim dr As DataRow
                    Dim dt As DataTable
                    Dim strTable As String
                    strTable = "T_NSDATA01"

                    cn.ConnectionString = gstrConnKangodoTRANS
                    cm.Connection = cn

                    ' OleDb binds "?" placeholders by position, so the parameter name given below
                    ' does not affect the match. The ward code is passed as a value, not
                    ' concatenated into the SQL.
                    cm.CommandText = "SELECT * FROM T_NSDATA01 Where Hosp_WardCode = ? " & _
                         "ORDER BY Kanja_NameA"
                    cm.Parameters.AddWithValue("@Hosp_WardCode", strWardCode)

                    da.SelectCommand = cm
                    da.Fill(ds, strTable)
                    dt = ds.Tables(strTable)
                    ' Each fetched row is copied into fixed slots of aryCPX (1 to 10, plus 19 for
                    ' the sort key) before the date filter decides whether it becomes a list row.
                    For i = 0 To dt.Rows.Count - 1
                        dr = dt.Rows(i)
                        aryCPX(1) = dr.Item("TaiinDate").ToString  '退院予定日
                        aryCPX(2) = dr.Item("NyuDate").ToString  '入院期間 自
                        aryCPX(3) = dr.Item("Satsuei_ID").ToString  '撮影カルテID 
                        aryCPX(4) = dr.Item("Hosp_Ward").ToString  '病棟
                        aryCPX(5) = dr.Item("ByouRoom").ToString  '病室番号
                        aryCPX(6) = dr.Item("Kanja_ID").ToString  '患者ID（登録）
                        aryCPX(7) = dr.Item("Kanja_NameK").ToString  '漢字氏名
                        aryCPX(8) = dr.Item("Kanja_NameA").ToString  'カナ氏名
                        aryCPX(9) = dr.Item("Kanja_Birth").ToString  '生年月日
                        aryCPX(10) = dr.Item("Kanja_Gend").ToString  '性別
                        ' Puts five zeros in front of the room number and keeps five characters,
                        ' so "305" becomes "00305". This lets the text sort on the first column
                        ' put rooms in numeric order.
                        aryCPX(19) = GetRightString("00000" & aryCPX(5), 5)  '部屋番号
                        '　有効対象者のチェック
                        aryWK(1) = "00"
                        aryWK(2) = "00"
                        ' An 8-character discharge date keeps the patient only if it is on or
                        ' after the selected day. A blank discharge date, or one of any other
                        ' length, never excludes the patient.
                        If Len(aryCPX(1)) = 8 Then
                            If aryCPX(1) >= strToday Then
                                aryWK(1) = "01"
                            End If
                        Else
                            aryWK(1) = "01"
                        End If
                        ' An 8-character admission date keeps the patient only if it is on or
                        ' before the selected day. Patients admitted later are skipped, and a
                        ' blank admission date or one of any other length is accepted.
                        If Len(aryCPX(2)) = 8 Then
                            If aryCPX(2) <= strToday Then
                                aryWK(2) = "01"
                            End If
                        Else
                            aryWK(2) = "01"
                        End If
                        ' A row is added only when both date tests pass. For example, a patient
                        ' admitted before the selected day with a blank discharge date is listed.
                        If aryWK(1) = "01" And aryWK(2) = "01" Then
                            With ListView4
                                ' The second argument of Items.Add is an image index. The new row
                                ' is found again through Items(j), which works because the list
                                ' was cleared and Sorting stays None while it fills.
                                .Items.Add(aryCPX(19), j)  '部屋番号
                                .Items(j).SubItems.Add(aryCPX(3))  '撮影カルテID
                                .Items(j).SubItems.Add(aryCPX(2))  '入院期間　自
                                .Items(j).SubItems.Add(aryCPX(4))  '病棟コード
                                .Items(j).SubItems.Add(aryCPX(5))  '病室番号
                                ' Empty cells keep every later column in a fixed position, so the
                                ' patient ID always lands at sub-item 8 and the gender at sub-item
                                ' 12.
                                .Items(j).SubItems.Add("")  '未定
                                .Items(j).SubItems.Add("")  '未定
                                .Items(j).SubItems.Add("")  'Remark3
                                .Items(j).SubItems.Add(aryCPX(6))  '患者ID（登録）
                                .Items(j).SubItems.Add(aryCPX(7))  '漢字氏名
                                .Items(j).SubItems.Add(aryCPX(8))  'カナ氏名
                                .Items(j).SubItems.Add(aryCPX(9))   '生年月日
                                .Items(j).SubItems.Add(aryCPX(10))  '性別
                                .Items(j).SubItems.Add("")  '診療科
                                .Items(j).SubItems.Add("")  '医師ID
                                .Items(j).SubItems.Add("")  '医師名
                            End With
                            j = j + 1
                        End If
                    Next

                End Using
            End Using
        End Using

        'SortBy列番号で指定された列を並び替える。
        gstrSortMode = "01"
        ' The sort mode is set before this one-time ascending sort of the filled list.
        ListView4.Sorting = System.Windows.Forms.SortOrder.Ascending
        ListView4.Sort()
        ' Sorting goes back to None at once. A later refill then appends rows in order, and
        ' Items(j) still points to the row just added.
        ListView4.Sorting = System.Windows.Forms.SortOrder.None
        ListView4.Visible = True
        'ナースハーフの担当看護師の設定
        SetNurse()
    End Sub

    ''' <summary>
    ''' Rebuilds the three category lists and the combined ListView5 grid from T_MONITOR, ordered by
    ''' DispOrder. ListView5 gets three header rows first, then one row per item of category "01",
    ''' "02" or "03". A blank separator row is placed where the category changes from "01" to "02"
    ''' or from "02" to "03".
    ''' </summary>
    Sub AddMonitor()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim m As Integer
        Dim n As Integer
        Dim aryCPX(10) As String
        ' strCtg records the category of each ListView5 row by its row index, so the previous
        ' row's category can be compared when deciding on a separator. Only indexes 1 to 100 are
        ' ever written.
        Dim strCtg(100) As String
        For i = 1 To 100
            strCtg(i) = ""
        Next
        ' All four lists are emptied so the counters j, k, l and m start at zero and line up with
        ' the row indexes used by Items(index).
        ListView1.Items.Clear()
        ListView2.Items.Clear()
        ListView3.Items.Clear()
        ListView5.Items.Clear()
        m = 0
        ' Rows 0 to 2 of ListView5 are fixed header rows labeled "A得点", "B得点" and "C得点" in the
        ' check-item column. Item rows therefore start at index 3.
        With ListView5
            .Items.Add("", m)
            .Items(m).SubItems.Add("")
            .Items(m).SubItems.Add("")
            .Items(m).SubItems.Add("A得点")
            .Items(m).SubItems.Add("")
            .Items(m).SubItems.Add("")
            .Items(m).SubItems.Add("")
            ' Two runs of 31 cells follow the 7 leading cells, so each row has 69 cells, one for
            ' each of the 69 columns that InisetLV5 creates.
            For i = 1 To 31
                .Items(m).SubItems.Add("")
            Next
            For i = 1 To 31
                .Items(m).SubItems.Add("")
            Next
        End With
        m = 1
        With ListView5
            .Items.Add("", m)
            .Items(m).SubItems.Add("")
            .Items(m).SubItems.Add("")
            .Items(m).SubItems.Add("B得点")
            .Items(m).SubItems.Add("")
            .Items(m).SubItems.Add("")
            .Items(m).SubItems.Add("")
            For i = 1 To 31
                .Items(m).SubItems.Add("")
            Next
            For i = 1 To 31
                .Items(m).SubItems.Add("")
            Next
        End With
        m = 2
        With ListView5
            .Items.Add("", m)
            .Items(m).SubItems.Add("")
            .Items(m).SubItems.Add("")
            .Items(m).SubItems.Add("C得点")
            .Items(m).SubItems.Add("")
            .Items(m).SubItems.Add("")
            .Items(m).SubItems.Add("")
            For i = 1 To 31
                .Items(m).SubItems.Add("")
            Next
            For i = 1 To 31
                .Items(m).SubItems.Add("")
            Next
        End With
        j = 0
        k = 0
        l = 0
        ' j, k and l count the rows in ListView1, ListView2 and ListView3. m is the next ListView5
        ' index and starts after the three header rows.
        m = 3
        Using cn As New System.Data.OleDb.OleDbConnection
            Using cm As New System.Data.OleDb.OleDbCommand
                Using da As New System.Data.OleDb.OleDbDataAdapter
                    Dim ds As New DataSet
                    Dim dr As DataRow
                    Dim dt As DataTable
                    Dim strTable As String
                    strTable = "T_MONITOR"
                    ' Check items come from the master database, while the patients in
                    ' Button1_Click come from the transaction database. Both connection strings
                    ' are built by PathSet.
                    cn.ConnectionString = gstrConnKangodoMASTER
                    cm.Connection = cn

                    cm.CommandText = "SELECT * from " & strTable & " ORDER BY DispOrder"

                    da.SelectCommand = cm
                    da.Fill(ds, strTable)

                    dt = ds.Tables("T_MONITOR")
                    For i = 0 To dt.Rows.Count - 1
                        dr = dt.Rows(i)
                        aryCPX(1) = dr.Item("code").ToString
                        aryCPX(2) = dr.Item("Ctg").ToString
                        aryCPX(3) = dr.Item("SubData").ToString
                        aryCPX(4) = dr.Item("MonName").ToString
                        aryCPX(5) = dr.Item("Remark").ToString
                        ' The Ctg value decides which category list gets the item. Rows with any
                        ' other Ctg value are added to none of the three lists.
                        Select Case aryCPX(2)
                            Case "01"
                                With ListView1
                                    ' Each category row has 13 cells: code, Ctg, SubData, MonName,
                                    ' Remark and eight empty cells. SetFromFrame later writes to
                                    ' cells 10 and 12 of these rows.
                                    .Items.Add(aryCPX(1), j)
                                    .Items(j).SubItems.Add(aryCPX(2))
                                    .Items(j).SubItems.Add(aryCPX(3))
                                    .Items(j).SubItems.Add(aryCPX(4))
                                    .Items(j).SubItems.Add(aryCPX(5))
                                    .Items(j).SubItems.Add("")
                                    .Items(j).SubItems.Add("")
                                    .Items(j).SubItems.Add("")
                                    .Items(j).SubItems.Add("")
                                    .Items(j).SubItems.Add("")
                                    .Items(j).SubItems.Add("")
                                    .Items(j).SubItems.Add("")
                                    .Items(j).SubItems.Add("")
                                End With
                                j = j + 1
                            Case "02"
                                With ListView2
                                    .Items.Add(aryCPX(1), k)
                                    .Items(k).SubItems.Add(aryCPX(2))
                                    .Items(k).SubItems.Add(aryCPX(3))
                                    .Items(k).SubItems.Add(aryCPX(4))
                                    .Items(k).SubItems.Add(aryCPX(5))
                                    .Items(k).SubItems.Add("")
                                    .Items(k).SubItems.Add("")
                                    .Items(k).SubItems.Add("")
                                    .Items(k).SubItems.Add("")
                                    .Items(k).SubItems.Add("")
                                    .Items(k).SubItems.Add("")
                                    .Items(k).SubItems.Add("")
                                    .Items(k).SubItems.Add("")
                                End With
                                k = k + 1
                            Case "03"
                                With ListView3
                                    .Items.Add(aryCPX(1), l)
                                    .Items(l).SubItems.Add(aryCPX(2))
                                    .Items(l).SubItems.Add(aryCPX(3))
                                    .Items(l).SubItems.Add(aryCPX(4))
                                    .Items(l).SubItems.Add(aryCPX(5))
                                    .Items(l).SubItems.Add("")
                                    .Items(l).SubItems.Add("")
                                    .Items(l).SubItems.Add("")
                                    .Items(l).SubItems.Add("")
                                    .Items(l).SubItems.Add("")
                                    .Items(l).SubItems.Add("")
                                    .Items(l).SubItems.Add("")
                                    .Items(l).SubItems.Add("")
                                End With
                                l = l + 1
                        End Select
                        ' Items whose category is not "01", "02" or "03" are also left out of
                        ' ListView5 and do not advance m.
                        Select Case aryCPX(2)
                            Case "01", "02", "03"
                            Case Else
                                Continue For
                        End Select
                        ' The bound check keeps the write within the 101-element strCtg array.
                        ' Beyond index 100 the category is simply not recorded.
                        If m <= 100 Then
                            strCtg(m) = aryCPX(2)
                        End If
                        ' A separator is checked only from index 4, so the first item row at index
                        ' 3 never gets one. For categories 01, 01, 02 the items go to rows 3 and
                        ' 4, a blank row goes to 5 and the "02" item to 6. A direct jump from "01"
                        ' to "03" adds no separator.
                        If m >= 4 Then
                            If (strCtg(m - 1) = "01" And aryCPX(2) = "02") Or _
                                (strCtg(m - 1) = "02" And aryCPX(2) = "03") Then
                                With ListView5
                                    .Items.Add("", m)
                                    .Items(m).SubItems.Add("")
                                    .Items(m).SubItems.Add("")
                                    .Items(m).SubItems.Add("")
                                    .Items(m).SubItems.Add("")
                                    .Items(m).SubItems.Add("")
                                    .Items(m).SubItems.Add("")
                                    For n = 1 To 31
                                        .Items(m).SubItems.Add("")
                                    Next
                                    For n = 1 To 31
                                        .Items(m).SubItems.Add("")
                                    Next
                                End With
                                m = m + 1
                                ' After the blank row, the current category is recorded at its new
                                ' index. The next item's comparison then sees the category of the
                                ' row above it, not of the separator.
                                If m <= 100 Then strCtg(m) = aryCPX(2)
                            End If
                        End If
                        ' The item row repeats code, Ctg and SubData in the hidden first columns
                        ' and puts MonName in the visible check-item column.
                        With ListView5
                            .Items.Add(aryCPX(1), m)
                            .Items(m).SubItems.Add(aryCPX(2))
                            .Items(m).SubItems.Add(aryCPX(3))
                            .Items(m).SubItems.Add(aryCPX(4))
                            ' The narrow fifth column gets a letter matching the category: "01"
                            ' gives "A", "02" gives "B" and "03" gives "C". Only these three
                            ' categories reach this point, so the column is always filled.
                            Select Case aryCPX(2)
                                Case "01"
                                    .Items(m).SubItems.Add("A") '得点ヘッダ
                                Case "02"
                                    .Items(m).SubItems.Add("B") '得点ヘッダ
                                Case "03"
                                    .Items(m).SubItems.Add("C") '得点ヘッダ
                            End Select
                            .Items(m).SubItems.Add("")
                            .Items(m).SubItems.Add("")
                            For n = 1 To 31
                                .Items(m).SubItems.Add("")
                            Next
                            For n = 1 To 31
                                .Items(m).SubItems.Add("")
                            Next
                        End With
                        m = m + 1
                    Next

                End Using

            End Using

        End Using
    End Sub


    ''' <summary>
    ''' Reads ParamKHRoot.dat from the application folder and sets gstrConnKangodoTRANS and
    ''' gstrConnKangodoMASTER. Both are used by the database methods here, so this must run before
    ''' Button1_Click or AddMonitor.
    ''' </summary>
    Sub PathSet()
        Dim i As Integer
        Dim strAryFolder() As String
        Dim strPath As String
        Dim strFilename As String
        Dim strFullPath As String
        Dim strAns As String
        Dim aryWK(10) As String
        Dim sr As StreamReader
        strPath = My.Application.Info.DirectoryPath
        strFilename = "ParamKHRoot.dat"
        strFullPath = strPath & "\" & strFilename
        strAns = ""
        aryWK(1) = ""
        i = 1
        ' The file is read with the system's default ANSI code page, not UTF-8. If the file is
        ' missing, the StreamReader constructor throws and no connection string is set.
        sr = New StreamReader(strFullPath, System.Text.Encoding.Default)
        ' Only the first line goes into strAns. Each later line is appended to aryWK(1) with a
        ' CRLF, and the rest of this method does not read aryWK(1).
        Do While sr.Peek <> -1
            If i = 1 Then
                strAns = sr.ReadLine()
            Else
                aryWK(1) = aryWK(1) & sr.ReadLine() & vbCrLf
            End If
            i = i + 1
        Loop
        sr.Close()
        ' Only the first line is used. It must hold at least two comma-separated folders, or
        ' strAryFolder(1) is out of range, and an empty file fails the same way. Each folder is
        ' joined straight to the file name, so it needs a trailing "\". For example,
        ' "D:\trans\,D:\master\" gives "D:\trans\KangodoTRANS.mdb".
        strAryFolder = Split(strAns, ",")
        ' Both strings use the Jet 4.0 OLE DB provider. The TRANS database comes from the first
        ' folder and the MASTER database from the second.
        gstrConnKangodoTRANS = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                strAryFolder(0) & "KangodoTRANS.mdb;Persist Security Info=False"
        gstrConnKangodoMASTER = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                strAryFolder(1) & "KangodoMASTER.mdb;Persist Security Info=False"
    End Sub

    ''' <summary>
    ''' Sets up ListView5 as a single-select, full-row, gridded details view with 69 columns: 7
    ''' leading columns and two runs of 31. Columns.Add appends, so calling this a second time would
    ''' double the columns.
    ''' </summary>
    Sub InisetLV5()
        Dim i As Integer
        With ListView5
            .FullRowSelect = True
            .GridLines = True
            .MultiSelect = False
            .View = View.Details
            ' Columns of width 0 are hidden from view but still hold cell data. Code, Ctg and
            ' condition data ride along with each row this way.
            .Columns.Add("Code", 0, HorizontalAlignment.Left)
            .Columns.Add("Ctg", 0, HorizontalAlignment.Left)
            .Columns.Add("条件ﾃﾞｰﾀ", 0, HorizontalAlignment.Left)
            .Columns.Add("ﾁｪｯｸ項目", 240, HorizontalAlignment.Left)
            ' This narrow 30-pixel column has no header and holds the A, B or C letter that
            ' AddMonitor writes for each item row.
            .Columns.Add("", 30, HorizontalAlignment.Left)
            .Columns.Add("Remark2", 0, HorizontalAlignment.Left)
            .Columns.Add("Remark3", 0, HorizontalAlignment.Left)
            ' The first run of 31 columns is visible and 29 pixels wide each.
            For i = 1 To 31
                .Columns.Add("", 29, HorizontalAlignment.Left)
            Next
            ' The second run of 31 columns is hidden at width 0. AddMonitor fills both runs with
            ' empty cells so every row matches the column count.
            For i = 1 To 31
                .Columns.Add("", 0, HorizontalAlignment.Left)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Copies the on-screen answers for one category into its list. "AA" updates ListView1, "BB"
    ''' updates ListView2 and "CC" updates ListView3; any other value updates no list.
    ''' SetSelectName, SetColor, GetTenCount and SetTaishou are then called in that order for every
    ''' value, so they always see the values just written.
    ''' </summary>
    Sub SetFromFrame(ByVal pstrCtg As String)
        Dim j As Integer
        Dim m As Integer
        Dim k As Integer
        Dim aryCPX(10) As String
        Select Case pstrCtg
            Case "AA"
                k = ListView1.Items.Count
                If k >= 1 Then
                    For j = 0 To k - 1
                        ' Sub-item 0 is the row's own text, which AddMonitor set to the item code.
                        ' Each known code is paired with a fixed group of radio buttons and one
                        ' text box.
                        aryCPX(1) = ListView1.Items(j).SubItems(0).Text & ""
                        Select Case aryCPX(1)
                            Case "1001"
                                ' The checked radio button in the pair decides the value: the
                                ' first gives "0" and the second gives "1". When both checks are
                                ' true in sequence, the later one wins.
                                If RadioButton1.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton2.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ' Cell 10 receives the chosen value and cell 12 the text box's
                                ' text. Both fall inside the 13 cells AddMonitor creates for each
                                ' category row.
                                ListView1.Items(j).SubItems(10).Text = aryCPX(2)

                                ListView1.Items(j).SubItems(12).Text = TextBox1.Text & ""
                            Case "1002"
                                If RadioButton3.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton4.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView1.Items(j).SubItems(10).Text = aryCPX(2)

                                ListView1.Items(j).SubItems(12).Text = TextBox2.Text & ""
                            Case "1003"
                                If RadioButton5.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton6.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView1.Items(j).SubItems(10).Text = aryCPX(2)

                                ListView1.Items(j).SubItems(12).Text = TextBox3.Text & ""
                            Case "1004"
                                If RadioButton7.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton8.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView1.Items(j).SubItems(10).Text = aryCPX(2)

                                ListView1.Items(j).SubItems(12).Text = TextBox4.Text & ""
                            Case "1005"
                                If RadioButton9.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton10.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView1.Items(j).SubItems(10).Text = aryCPX(2)

                                ListView1.Items(j).SubItems(12).Text = TextBox5.Text & ""
                            Case "1006"
                                If RadioButton11.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton12.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView1.Items(j).SubItems(10).Text = aryCPX(2)

                                ListView1.Items(j).SubItems(12).Text = TextBox6.Text & ""
                            Case "1007"
                                If RadioButton13.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton14.Checked = True Then
                                    ' For items 1007 and 1008 the second option gives "2", not
                                    ' "1". The stored value is fixed per item and is not the
                                    ' option's position.
                                    aryCPX(2) = "2"
                                End If
                                ListView1.Items(j).SubItems(10).Text = aryCPX(2)

                                ListView1.Items(j).SubItems(12).Text = TextBox7.Text & ""
                            Case "1008"
                                If RadioButton15.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton16.Checked = True Then
                                    aryCPX(2) = "2"
                                End If
                                ListView1.Items(j).SubItems(10).Text = aryCPX(2)

                                ListView1.Items(j).SubItems(12).Text = TextBox8.Text & ""
                        End Select
                    Next
                End If

            Case "BB"
                m = ListView2.Items.Count
                If m >= 1 Then
                    For j = 0 To m - 1
                        aryCPX(1) = ListView2.Items(j).SubItems(0).Text & ""
                        Select Case aryCPX(1)
                            Case "2001"
                                ' Items 2001, 2002, 2004 and 2005 have three options giving "0",
                                ' "1" or "2". Items 2003 and 2007 have two options giving "0" or
                                ' "1".
                                If RadioButton17.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton18.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                If RadioButton19.Checked = True Then
                                    aryCPX(2) = "2"
                                End If
                                ListView2.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView2.Items(j).SubItems(12).Text = TextBox9.Text & ""
                            Case "2002"
                                If RadioButton20.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton21.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                If RadioButton22.Checked = True Then
                                    aryCPX(2) = "2"
                                End If
                                ListView2.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView2.Items(j).SubItems(12).Text = TextBox10.Text & ""
                            Case "2003"
                                If RadioButton23.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton24.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView2.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView2.Items(j).SubItems(12).Text = TextBox11.Text & ""
                            Case "2004"
                                If RadioButton25.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton26.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                If RadioButton27.Checked = True Then
                                    aryCPX(2) = "2"
                                End If
                                ListView2.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView2.Items(j).SubItems(12).Text = TextBox12.Text & ""
                            Case "2005"
                                If RadioButton28.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton29.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                If RadioButton30.Checked = True Then
                                    aryCPX(2) = "2"
                                End If
                                ListView2.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView2.Items(j).SubItems(12).Text = TextBox13.Text & ""
                            Case "2006"
                                If RadioButton31.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton32.Checked = True Then
                                    ' For item 2006 the second option gives "2", the same as items
                                    ' 1007 and 1008.
                                    aryCPX(2) = "2"
                                End If
                                ListView2.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView2.Items(j).SubItems(12).Text = TextBox14.Text & ""
                            Case "2007"
                                If RadioButton33.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton34.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView2.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView2.Items(j).SubItems(12).Text = TextBox15.Text & ""
                        End Select
                    Next
                End If
            Case "CC"
                m = ListView3.Items.Count
                If m >= 1 Then
                    For j = 0 To m - 1
                        aryCPX(1) = ListView3.Items(j).SubItems(0).Text & ""
                        Select Case aryCPX(1)
                            ' Every "CC" item from 3001 to 3007 has two options giving "0" or "1",
                            ' with its note taken from TextBox16 through TextBox22 in order.
                            Case "3001"
                                If RadioButton35.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton36.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView3.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView3.Items(j).SubItems(12).Text = TextBox16.Text & ""
                            Case "3002"
                                If RadioButton37.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton38.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView3.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView3.Items(j).SubItems(12).Text = TextBox17.Text & ""
                            Case "3003"
                                If RadioButton39.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton40.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView3.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView3.Items(j).SubItems(12).Text = TextBox18.Text & ""
                            Case "3004"
                                If RadioButton41.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton42.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView3.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView3.Items(j).SubItems(12).Text = TextBox19.Text & ""
                            Case "3005"
                                If RadioButton43.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton44.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView3.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView3.Items(j).SubItems(12).Text = TextBox20.Text & ""
                            Case "3006"
                                If RadioButton45.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton46.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView3.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView3.Items(j).SubItems(12).Text = TextBox21.Text & ""
                            Case "3007"
                                If RadioButton47.Checked = True Then
                                    aryCPX(2) = "0"
                                End If
                                If RadioButton48.Checked = True Then
                                    aryCPX(2) = "1"
                                End If
                                ListView3.Items(j).SubItems(10).Text = aryCPX(2)
                                ListView3.Items(j).SubItems(12).Text = TextBox22.Text & ""
                        End Select
                    Next
                End If
        End Select
        '選択患者名の表示
        SetSelectName()
        '評価結果の表示
        SetColor()
        'A,BCの再計算
        GetTenCount()
        'Taishou区分の設定（対象者／対象除外者）
        SetTaishou()
    End Sub

    Private Sub ListBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox3.SelectedIndexChanged

    End Sub

End Class
