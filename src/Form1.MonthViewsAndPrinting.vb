Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the next ListView row to print across PrintPage calls. Both print buttons reset it to
    ''' 0 before printing, and PrintListView advances it.
    ''' </summary>
    Private mintPrintRow As Integer         '印刷中の行

    '----------------------------------------------
    '   看護師登録
    '----------------------------------------------
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        FrmNurseReg.ShowDialog()
        ' ShowDialog is modal, so SetNurse runs only after the registration dialog has closed.
        SetNurse()
    End Sub

    '----------------------------------------------
    '   ライセンス登録
    '----------------------------------------------
    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        ' Show is modeless, so this handler returns at once and nothing here reacts to the license
        ' form closing.
        FrmLicense.Show()
    End Sub

    '----------------------------------------------
    '   個人月間：TextBox27の患者のDateTimePicker3の月を日別に表示する
    '----------------------------------------------
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        Dim i, j, iCol As Integer
        Dim strKanjaID, strMonth, strCode As String
        Dim strData(6) As String
        Dim strBufS() As String

        ' Day d is shown in column d + 6 and its notes are kept in hidden column d + 37.
        For i = 1 To 31
            ' Headers are 1 to 31 for every month. Days past the month's end simply stay empty.
            ListView5.Columns(i + 6).Text = i
        Next
        ' Clears sub-items 7 to 68 of every row, which are the day columns 7 to 37 and the note
        ' columns 38 to 68. This runs before the empty-patient check, so an empty TextBox27 leaves
        ' a blank grid.
        For i = 0 To ListView5.Items.Count - 1
            For j = 7 To 68
                ListView5.Items(i).SubItems(j).Text = ""
            Next
        Next
        strKanjaID = TextBox27.Text & ""
        If Len(strKanjaID) = 0 Then Exit Sub
        ' The query returns every record of the patient. Records are matched to the month by
        ' comparing this yyyyMM text with the first six characters of Kensa_Ymd.
        strMonth = Format(DateTimePicker3.Value, "yyyyMM")

        Using cn As New OleDbConnection
            Using cm As New OleDbCommand
                Using da As New OleDbDataAdapter
                    Dim ds As New DataSet
                    Dim dt As DataTable
                    Dim strTableName As String = "T_NSDATA04"
                    cn.ConnectionString = gstrConnKangodoTRANS
                    cm.Connection = cn
                    cm.CommandText = "SELECT * FROM T_NSDATA04 Where Kanja_ID = ? ORDER BY Kensa_Ymd"
                    cm.Parameters.AddWithValue("@Kanja_ID", strKanjaID)
                    da.SelectCommand = cm
                    da.Fill(ds, strTableName)
                    dt = ds.Tables(strTableName)
                    For Each dr As DataRow In dt.Rows
                        If GetLeftString(dr("Kensa_Ymd").ToString(), 6) <> strMonth Then Continue For
                        ' A Kensa_Ymd ending in 15 gives Val 15 and column 21, and its notes go to
                        ' column 52, which is 15 + 37.
                        iCol = Val(GetRightString(dr("Kensa_Ymd").ToString(), 2)) + 6
                        ' Rows 0 to 2 are the A, B and C score rows.
                        If dr("ZainFlg").ToString() = "1" Then
                            For i = 0 To 2
                                ListView5.Items(i).SubItems(iCol).Text = "外泊"
                            Next
                        Else
                            ListView5.Items(0).SubItems(iCol).Text = dr("ATen").ToString()
                            ListView5.Items(1).SubItems(iCol).Text = dr("BTen").ToString()
                            ListView5.Items(2).SubItems(iCol).Text = dr("CTen").ToString()
                        End If
                        ' strData(1) to strData(3) hold the score lists of categories 1 to 3, and
                        ' strData(4) to strData(6) hold their note lists, so category j reads
                        ' strData(j) and strData(j + 3).
                        For i = 1 To 6
                            strData(i) = dr("KangoData0" & i).ToString()
                        Next
                        ' Each item row reads its category's "code,score]" list and "code+note]_]" list.
                        For i = 3 To ListView5.Items.Count - 1
                            ' Sub-item 1 holds the category number. Val gives 0 for non-numeric
                            ' text, so such rows are skipped along with any outside 1 to 3.
                            j = Val(ListView5.Items(i).SubItems(1).Text)
                            If j < 1 Or j > 3 Then Continue For
                            strCode = ListView5.Items(i).Text
                            For Each strOne As String In Split(strData(j), "]")
                                ' The appended comma makes strBufS(1) exist even for a segment
                                ' without a comma, whose score is then empty. When a code appears
                                ' twice, the later segment's score wins.
                                strBufS = Split(strOne & ",", ",")
                                If Len(strOne) >= 3 And strBufS(0) = strCode Then
                                    ListView5.Items(i).SubItems(iCol).Text = strBufS(1)
                                End If
                            Next
                            For Each strOne As String In Split(strData(j + 3), "]_]")
                                ' A note segment starts with a 4-character code, and its text from
                                ' character 5 on is trimmed. Only item codes exactly 4 characters
                                ' long can match.
                                If Len(strOne) >= 4 And GetLeftString(strOne, 4) = strCode Then
                                    ListView5.Items(i).SubItems(iCol + 31).Text = Trim(Mid(strOne, 5))
                                End If
                            Next
                        Next
                    Next
                End Using
            End Using
        End Using
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        ' The grid is rebuilt by clicking Button19 after the month changes. The next-month and
        ' today buttons below do the same.
        DateTimePicker3.Value = DateTimePicker3.Value.AddMonths(-1)
        Button19.PerformClick()
    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        DateTimePicker3.Value = DateTimePicker3.Value.AddMonths(1)
        Button19.PerformClick()
    End Sub

    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click
        DateTimePicker3.Value = Today
        Button19.PerformClick()
    End Sub

    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        ' Resetting here makes each new job start again from the header and the first row.
        mintPrintRow = 0
        PrintDocument1.DefaultPageSettings.Landscape = True
        PrintDocument1.Print()
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        PrintListView(ListView5, e)
    End Sub

    '----------------------------------------------
    '   月次集計
    '----------------------------------------------
    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click
        ' The month moves, then Button31 re-lists the patients. The buttons below follow the same
        ' pattern.
        DateTimePicker4.Value = DateTimePicker4.Value.AddMonths(-1)
        Button31.PerformClick()
    End Sub

    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        DateTimePicker4.Value = DateTimePicker4.Value.AddMonths(1)
        Button31.PerformClick()
    End Sub

    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        DateTimePicker4.Value = Today
        Button31.PerformClick()
    End Sub

    '集計表
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        ' The two buttons toggle the lists so that only one is visible at a time.
        ListView6.Visible = True
        ListView7.Visible = False
    End Sub

    '対象者
    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        ListView7.Visible = True
        ListView6.Visible = False
    End Sub

    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        mintPrintRow = 0
        PrintDocument2.DefaultPageSettings.Landscape = True
        PrintDocument2.Print()
    End Sub

    Private Sub PrintDocument2_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument2.PrintPage
        ' Only ListView6 is printed. ListView7 has no print path here.
        PrintListView(ListView6, e)
    End Sub

    ''' <summary>
    ''' Draws the visible columns of plv, header row first, from row mintPrintRow on, and asks for
    ''' another page while rows are left. Columns shrink to the page width when they are wider.
    ''' </summary>
    Private Sub PrintListView(ByVal plv As ListView, ByVal e As PrintPageEventArgs)
        Dim i, j As Integer
        Dim sngX, sngY, sngWidth, sngScale As Single
        ' A 6-point font from the list's family, disposed after the page is drawn.
        Dim fnt As New Font(plv.Font.FontFamily, 6)
        ' In points, Mono places printed text and lines alike. Margins are in 1/100 inch.
        e.Graphics.PageUnit = GraphicsUnit.Point
        ' There are 72 points per inch, so 1/100 inch times 0.72 gives points. A margin width of
        ' 1000 becomes 720 points.
        Dim rctPage As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
        ' Row height is the font height plus 3 points of padding, and text is drawn 1 point below
        ' the row top.
        Dim sngHeight As Single = fnt.GetHeight(e.Graphics) + 3

        sngWidth = 0
        For j = 0 To plv.Columns.Count - 1
            sngWidth = sngWidth + plv.Columns(j).Width
        Next
        ' Column widths are screen pixels, 0.75 point each.
        sngScale = Math.Min(0.75F, rctPage.Width / sngWidth)
        ' With a total width of 1500 px and a 720-point page, the scale is Min(0.75, 0.48) = 0.48,
        ' so the table just fits. Narrower tables print at the 0.75 screen scale.
        sngY = rctPage.Top
        ' i = -1 marks the header pass. Since this happens on every call, each page starts with
        ' the header row.
        i = -1
        Do
            sngX = rctPage.Left
            For j = 0 To plv.Columns.Count - 1
                ' Width-0 columns, such as ListView5's note columns, are neither framed nor
                ' printed, and take no space.
                If plv.Columns(j).Width = 0 Then Continue For
                e.Graphics.DrawRectangle(Pens.Gray, sngX, sngY, plv.Columns(j).Width * sngScale, sngHeight)
                If i < 0 Then
                    e.Graphics.DrawString(plv.Columns(j).Text, fnt, Brushes.Black, sngX, sngY + 1)
                Else
                    ' Each cell keeps its sub-item's ForeColor through a brush that is disposed
                    ' right after drawing.
                    Using brs As New SolidBrush(plv.Items(i).SubItems(j).ForeColor)
                        e.Graphics.DrawString(plv.Items(i).SubItems(j).Text, fnt, brs, sngX, sngY + 1)
                    End Using
                End If
                sngX = sngX + plv.Columns(j).Width * sngScale
            Next
            sngY = sngY + sngHeight
            ' The header pass leaves mintPrintRow unchanged, and each data row advances it by one.
            If i >= 0 Then mintPrintRow = mintPrintRow + 1
            i = mintPrintRow
        Loop While i < plv.Items.Count And sngY + sngHeight <= rctPage.Bottom
        ' When rows remain, PrintPage is raised again and resumes at mintPrintRow. An empty list
        ' prints only the header, because the loop condition 0 < 0 fails after the first pass.
        e.HasMorePages = mintPrintRow < plv.Items.Count
        fnt.Dispose()
    End Sub

End Class
