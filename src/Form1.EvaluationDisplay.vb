' Keeps the evaluation screen in step with three ListViews. Each row carries an item code in
' column 0, option codes in columns 8 and 10, the names for those codes in columns 7 and 9, and
' free text in columns 11 and 12. Buttons 6, 7 and 8 copy one list's pending columns 7, 8 and 11
' into 9, 10 and 12. They then run SetColor, SetToFrame, GetTenCount and SetTaishou in that order,
' so colours, radio buttons, per-list totals and the TextBox26 highlight all follow the copied
' values. AddWard and GetRoomNo fill the ward and room combo boxes from master tables over OleDb,
' and a ComboBox5 selection reloads the rooms.
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TextBox10 shows item 2002's text in SetToFrame, where option "1" or "2" checks RadioButton21
    ''' or RadioButton22. ListBox2 is hidden when it has no entries. When it has entries, it is
    ''' shown only while one of those two options is checked; otherwise its visibility is left
    ''' unchanged.
    ''' </summary>
    Private Sub TextBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox10.Click
        Dim i2Cnt As Integer

        i2Cnt = ListBox2.Items.Count
        If i2Cnt = 0 Then
            '患者
            ListBox2.Visible = False
        Else
            If RadioButton21.Checked Or RadioButton22.Checked Then
                ListBox2.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as TextBox10, applied to item 2003 (TextBox11). Here only option "1" checks
    ''' RadioButton24, so the list opens for that option alone.
    ''' </summary>
    Private Sub TextBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox11.Click
        Dim i2Cnt As Integer

        i2Cnt = ListBox2.Items.Count
        If i2Cnt = 0 Then
            '患者
            ListBox2.Visible = False
        Else
            If RadioButton24.Checked Then
                ListBox2.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule for item 2004 (TextBox12). Options "1" and "2" check RadioButton26 and
    ''' RadioButton27, and either one allows ListBox2 to appear.
    ''' </summary>
    Private Sub TextBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox12.Click
        Dim i2Cnt As Integer

        i2Cnt = ListBox2.Items.Count
        If i2Cnt = 0 Then
            '患者
            ListBox2.Visible = False
        Else
            If RadioButton26.Checked Or RadioButton27.Checked Then
                ListBox2.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule for item 2005 (TextBox13). Options "1" and "2" map to RadioButton29 and
    ''' RadioButton30.
    ''' </summary>
    Private Sub TextBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox13.Click
        Dim i2Cnt As Integer

        i2Cnt = ListBox2.Items.Count
        If i2Cnt = 0 Then
            '患者
            ListBox2.Visible = False
        Else
            If RadioButton29.Checked Or RadioButton30.Checked Then
                ListBox2.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule for item 2006 (TextBox14). This item has no option "1" branch, and only option "2"
    ''' checks RadioButton32.
    ''' </summary>
    Private Sub TextBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox14.Click
        Dim i2Cnt As Integer

        i2Cnt = ListBox2.Items.Count
        If i2Cnt = 0 Then
            '患者
            ListBox2.Visible = False
        Else
            If RadioButton32.Checked Then
                ListBox2.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule for item 2007 (TextBox15). Option "1" checks RadioButton34.
    ''' </summary>
    Private Sub TextBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox15.Click
        Dim i2Cnt As Integer

        i2Cnt = ListBox2.Items.Count
        If i2Cnt = 0 Then
            '患者
            ListBox2.Visible = False
        Else
            If RadioButton34.Checked Then
                ListBox2.Visible = True
            End If
        End If
    End Sub

    '---------------------------------------------------------------------------
    'LSTコードから名称設定
    '---------------------------------------------------------------------------
    Sub SetSelectName()
        ' Fills the name columns from the option text in column 2. That column is a "]"-separated
        ' list of pieces, and each piece's name begins at its third character. For each piece at
        ' least three characters long, GetLeftString(piece, 1) is compared with the codes in
        ' column 10 and column 8. A match writes the name into column 9 or column 7 respectively.
        ' Example: piece "1:Mild" matched by code "1" gives "Mild". When no piece matches, the
        ' existing name is kept.
        Dim ii, i4Cnt, iC As Integer
        Dim strItem(10) As String

        Dim strSP() As String

        i4Cnt = ListView1.Items.Count
        If i4Cnt >= 1 Then
            For ii = 0 To i4Cnt - 1
                strItem(1) = ListView1.Items(ii).SubItems(10).Text & ""
                strItem(2) = ListView1.Items(ii).SubItems(8).Text & ""

                ' The trailing run of "]" makes Split return more pieces than the loop reads
                ' (indexes 0–5). An empty or short column 2 therefore yields empty pieces rather
                ' than an index error.
                strItem(3) = ListView1.Items(ii).SubItems(2).Text & "]]]]]]]]]]]]]]]]]]]]]]]]]]]]"

                strSP = Split(strItem(3), "]")
                For iC = 0 To 5
                    ' The three-character minimum skips the padding pieces and any piece with no
                    ' name text after its two-character prefix.
                    If Len(strSP(iC)) >= 3 Then
                        If strItem(1) = GetLeftString(strSP(iC), 1) Then
                            ' Both checks run against every piece, so if several pieces match, the
                            ' last one wins for each column.
                            ListView1.Items(ii).SubItems(9).Text = Mid(strSP(iC), 3)
                        End If
                        If strItem(2) = GetLeftString(strSP(iC), 1) Then
                            ListView1.Items(ii).SubItems(7).Text = Mid(strSP(iC), 3)
                        End If
                    End If
                Next iC
            Next ii
        End If

        ' Same mapping for the second list, again reading only the first six pieces.
        i4Cnt = ListView2.Items.Count
        If i4Cnt >= 1 Then
            For ii = 0 To i4Cnt - 1
                strItem(1) = ListView2.Items(ii).SubItems(10).Text & ""
                strItem(2) = ListView2.Items(ii).SubItems(8).Text & ""

                strItem(3) = ListView2.Items(ii).SubItems(2).Text & "]]]]]]]]]]]]]]]]]]]]]]]]]]]]"

                strSP = Split(strItem(3), "]")
                For iC = 0 To 5
                    If Len(strSP(iC)) >= 3 Then
                        If strItem(1) = GetLeftString(strSP(iC), 1) Then
                            ListView2.Items(ii).SubItems(9).Text = Mid(strSP(iC), 3)
                        End If
                        If strItem(2) = GetLeftString(strSP(iC), 1) Then
                            ListView2.Items(ii).SubItems(7).Text = Mid(strSP(iC), 3)
                        End If
                    End If
                Next iC
            Next ii
        End If

        i4Cnt = ListView3.Items.Count
        If i4Cnt >= 1 Then
            For ii = 0 To i4Cnt - 1
                strItem(1) = ListView3.Items(ii).SubItems(10).Text & ""
                strItem(2) = ListView3.Items(ii).SubItems(8).Text & ""

                ' The third list uses a longer padding run, which keeps pieces 0–20 addressable
                ' because its loop reads up to 21 pieces.
                strItem(3) = ListView3.Items(ii).SubItems(2).Text & "]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]]"

                strSP = Split(strItem(3), "]")
                For iC = 0 To 20
                    If Len(strSP(iC)) >= 3 Then
                        If strItem(1) = GetLeftString(strSP(iC), 1) Then
                            ListView3.Items(ii).SubItems(9).Text = Mid(strSP(iC), 3)
                        End If
                        If strItem(2) = GetLeftString(strSP(iC), 1) Then
                            ListView3.Items(ii).SubItems(7).Text = Mid(strSP(iC), 3)
                        End If
                    End If
                Next iC
            Next ii
        End If
    End Sub

    '---------------------------------------------------------------------------
    'LSTコード色設定
    '---------------------------------------------------------------------------
    Sub SetColor()
        ' Colours the name columns by their codes in all three lists. Column 10 drives column 9,
        ' and column 8 drives column 7. Code "1" is magenta, code "2" is red, and any other value
        ' stays black.
        Dim ii, i1Cnt, i2Cnt, i3Cnt As Integer
        Dim strItem(10) As String

        i1Cnt = ListView1.Items.Count
        If i1Cnt >= 1 Then
            For ii = 0 To i1Cnt - 1
                ' Without turning off UseItemStyleForSubItems, the ListView draws every subitem in
                ' the row's own colour and ignores the per-subitem ForeColor set below.
                ListView1.Items(ii).UseItemStyleForSubItems = False
                ' Both name columns are reset to black first, so a row whose code changed away
                ' from "1" or "2" loses its old highlight.
                ListView1.Items(ii).SubItems(7).ForeColor = Color.FromArgb(0, 0, 0)
                ListView1.Items(ii).SubItems(9).ForeColor = Color.FromArgb(0, 0, 0)

                strItem(1) = ListView1.Items(ii).SubItems(10).Text & ""
                strItem(2) = ListView1.Items(ii).SubItems(8).Text & ""

                Select Case strItem(1)
                    Case "1"
                        ListView1.Items(ii).SubItems(9).ForeColor = Color.FromArgb(255, 0, 255)
                    Case "2"
                        ListView1.Items(ii).SubItems(9).ForeColor = Color.FromArgb(255, 0, 0)
                End Select

                Select Case strItem(2)
                    Case "1"
                        ListView1.Items(ii).SubItems(7).ForeColor = Color.FromArgb(255, 0, 255)
                    Case "2"
                        ListView1.Items(ii).SubItems(7).ForeColor = Color.FromArgb(255, 0, 0)
                End Select

            Next ii
        End If

        ' Same colouring for the second list.
        i2Cnt = ListView2.Items.Count
        If i2Cnt >= 1 Then
            For ii = 0 To i2Cnt - 1
                ListView2.Items(ii).UseItemStyleForSubItems = False
                ListView2.Items(ii).SubItems(7).ForeColor = Color.FromArgb(0, 0, 0)
                ListView2.Items(ii).SubItems(9).ForeColor = Color.FromArgb(0, 0, 0)

                strItem(1) = ListView2.Items(ii).SubItems(10).Text & ""
                strItem(2) = ListView2.Items(ii).SubItems(8).Text & ""

                Select Case strItem(1)
                    Case "1"
                        ListView2.Items(ii).SubItems(9).ForeColor = Color.FromArgb(255, 0, 255)
                    Case "2"
                        ListView2.Items(ii).SubItems(9).ForeColor = Color.FromArgb(255, 0, 0)
                End Select

                Select Case strItem(2)
                    Case "1"
                        ListView2.Items(ii).SubItems(7).ForeColor = Color.FromArgb(255, 0, 255)
                    Case "2"
                        ListView2.Items(ii).SubItems(7).ForeColor = Color.FromArgb(255, 0, 0)
                End Select
            Next ii
        End If

        ' Same colouring for the third list.
        i3Cnt = ListView3.Items.Count
        If i3Cnt >= 1 Then
            For ii = 0 To i3Cnt - 1
                ListView3.Items(ii).UseItemStyleForSubItems = False
                ListView3.Items(ii).SubItems(7).ForeColor = Color.FromArgb(0, 0, 0)
                ListView3.Items(ii).SubItems(9).ForeColor = Color.FromArgb(0, 0, 0)

                strItem(1) = ListView3.Items(ii).SubItems(10).Text & ""
                strItem(2) = ListView3.Items(ii).SubItems(8).Text & ""

                Select Case strItem(1)
                    Case "1"
                        ListView3.Items(ii).SubItems(9).ForeColor = Color.FromArgb(255, 0, 255)
                    Case "2"
                        ListView3.Items(ii).SubItems(9).ForeColor = Color.FromArgb(255, 0, 0)
                End Select

                Select Case strItem(2)
                    Case "1"
                        ListView3.Items(ii).SubItems(7).ForeColor = Color.FromArgb(255, 0, 255)
                    Case "2"
                        ListView3.Items(ii).SubItems(7).ForeColor = Color.FromArgb(255, 0, 0)
                End Select
            Next ii
        End If
    End Sub

    '---------------------------------------------------------------------------
    'ﾘｽﾄ集計
    '---------------------------------------------------------------------------
    Sub GetTenCount()
        ' Totals column 10 of each list into TextBox23, TextBox24 and TextBox25, which SetTaishou
        ' then reads.
        Dim ii, i1Cnt, i5Cnt As Integer
        Dim strItem(10) As String

        i5Cnt = 0
        i1Cnt = ListView1.Items.Count
        If i1Cnt >= 1 Then
            For ii = 0 To i1Cnt - 1
                strItem(1) = ListView1.Items(ii).SubItems(10).Text & ""
                ' Val turns a blank or non-numeric code into 0, so only numeric codes add up.
                ' Example: codes "1", "2" and "" total 3.
                i5Cnt = CInt(i5Cnt + Val(strItem(1)))
            Next ii
        End If
        ' The total is written even when the list is empty, giving "0" and clearing any earlier
        ' figure.
        TextBox23.Text = CStr(i5Cnt)

        i5Cnt = 0
        i1Cnt = ListView2.Items.Count
        If i1Cnt >= 1 Then
            For ii = 0 To i1Cnt - 1
                strItem(1) = ListView2.Items(ii).SubItems(10).Text & ""
                i5Cnt = CInt(i5Cnt + Val(strItem(1)))
            Next ii
        End If
        TextBox24.Text = CStr(i5Cnt)

        ' The third list's total goes to TextBox25. In SetTaishou, any value of 1 or more there is
        ' enough on its own to raise the highlight.
        i5Cnt = 0
        i1Cnt = ListView3.Items.Count
        If i1Cnt >= 1 Then
            For ii = 0 To i1Cnt - 1
                strItem(1) = ListView3.Items(ii).SubItems(10).Text & ""
                i5Cnt = CInt(i5Cnt + Val(strItem(1)))
            Next ii
        End If
        TextBox25.Text = CStr(i5Cnt)

    End Sub

    ''' <summary>
    ''' Reads the three totals back from their text boxes. For that reason it must run after
    ''' GetTenCount, or it would judge stale figures.
    ''' </summary>
    Sub SetTaishou()
        Dim strItem(10) As String
        strItem(1) = TextBox23.Text & ""
        strItem(2) = TextBox24.Text & ""
        strItem(3) = TextBox25.Text & ""

        ' And binds tighter than Or, so this tests (list 1 ≥ 2 and list 2 ≥ 3), or list 1 ≥ 3, or
        ' list 3 ≥ 1. Example: totals 2, 3, 0 give magenta; totals 2, 2, 0 give grey; totals 0, 0,
        ' 1 give magenta.
        If Val(strItem(1)) >= 2 And Val(strItem(2)) >= 3 _
          Or Val(strItem(1)) >= 3 _
          Or Val(strItem(3)) >= 1 Then
            TextBox26.BackColor = Color.FromArgb(255, 0, 255)
        Else
            TextBox26.BackColor = Color.FromArgb(224, 224, 224)
        End If
    End Sub

    ''' <summary>
    ''' Applies the first list's pending values by copying column 7→9, 8→10 and 11→12 for every row,
    ''' then refreshes the screen. An empty list exits before anything is refreshed.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim ii, i1Cnt As Integer

        i1Cnt = ListView1.Items.Count
        If i1Cnt = 0 Then Exit Sub

        For ii = 0 To i1Cnt - 1
            ListView1.Items(ii).SubItems(9).Text = ListView1.Items(ii).SubItems(7).Text & ""
            ListView1.Items(ii).SubItems(10).Text = ListView1.Items(ii).SubItems(8).Text & ""
            ListView1.Items(ii).SubItems(12).Text = ListView1.Items(ii).SubItems(11).Text & ""

        Next ii

        ' The order matters. SetColor and SetToFrame read the newly copied columns, GetTenCount
        ' totals column 10, and SetTaishou reads the totals GetTenCount just wrote.
        SetColor()
        SetToFrame()
        GetTenCount()
        SetTaishou()
    End Sub

    ''' <summary>
    ''' Same apply-and-refresh sequence for the second list. The refresh still recolours and redraws
    ''' all three lists.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim ii, i1Cnt As Integer

        i1Cnt = ListView2.Items.Count
        If i1Cnt = 0 Then Exit Sub

        For ii = 0 To i1Cnt - 1
            ListView2.Items(ii).SubItems(9).Text = ListView2.Items(ii).SubItems(7).Text & ""
            ListView2.Items(ii).SubItems(10).Text = ListView2.Items(ii).SubItems(8).Text & ""
            ListView2.Items(ii).SubItems(12).Text = ListView2.Items(ii).SubItems(11).Text & ""

        Next ii

        SetColor()
        SetToFrame()
        GetTenCount()
        SetTaishou()
    End Sub

    ''' <summary>
    ''' Same apply-and-refresh sequence for the third list.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim ii, i1Cnt As Integer

        i1Cnt = ListView3.Items.Count
        If i1Cnt = 0 Then Exit Sub

        For ii = 0 To i1Cnt - 1
            ListView3.Items(ii).SubItems(9).Text = ListView3.Items(ii).SubItems(7).Text & ""
            ListView3.Items(ii).SubItems(10).Text = ListView3.Items(ii).SubItems(8).Text & ""
            ListView3.Items(ii).SubItems(12).Text = ListView3.Items(ii).SubItems(11).Text & ""

        Next ii

        SetColor()
        SetToFrame()
        GetTenCount()
        SetTaishou()
    End Sub

    '---------------------------------------------------------------------------
    'LISTの値をフレーム上に表示する
    '---------------------------------------------------------------------------
    Sub SetToFrame()
        ' Projects each list's rows onto the radio button groups and text boxes. The item code in
        ' column 0 picks the group, the option code in column 10 picks the button, and column 12
        ' goes into the item's text box.
        Dim i, i1Cnt, i2Cnt As Integer
        Dim strItem(10) As String

        ' ResetRadioButton runs before any row is applied. Item codes that appear in no row leave
        ' their controls as this call leaves them.
        ResetRadioButton()

        i1Cnt = ListView1.Items.Count
        If i1Cnt >= 1 Then
            For i = 0 To i1Cnt - 1
                strItem(1) = ListView1.Items(i).SubItems(0).Text & ""
                strItem(2) = ListView1.Items(i).SubItems(10).Text & ""
                strItem(3) = ListView1.Items(i).SubItems(12).Text & ""
                ' Codes outside each list's range fall through with no change. If the same code
                ' appears in several rows, the last row's values stay on screen.
                Select Case strItem(1)
                    Case "1001"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton2.Checked = True
                            Case Else
                                RadioButton1.Checked = True
                        End Select
                        TextBox1.Text = strItem(3)
                    Case "1002"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton4.Checked = True
                            Case Else
                                RadioButton3.Checked = True
                        End Select
                        TextBox2.Text = strItem(3)
                    Case "1003"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton6.Checked = True
                            Case Else
                                RadioButton5.Checked = True
                        End Select
                        TextBox3.Text = strItem(3)
                    Case "1004"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton8.Checked = True
                            Case Else
                                RadioButton7.Checked = True
                        End Select
                        TextBox4.Text = strItem(3)
                    Case "1005"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton10.Checked = True
                            Case Else
                                RadioButton9.Checked = True
                        End Select
                        TextBox5.Text = strItem(3)
                    Case "1006"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton12.Checked = True
                            Case Else
                                RadioButton11.Checked = True
                        End Select
                        TextBox6.Text = strItem(3)
                    ' Item 1007 differs from the others in this list: it tests option "2" for the
                    ' second button, so a code of "1" lands on the first button.
                    Case "1007"
                        Select Case strItem(2)
                            Case "2"
                                RadioButton14.Checked = True
                            Case Else
                                RadioButton13.Checked = True
                        End Select
                        TextBox7.Text = strItem(3)
                    Case "1008"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton16.Checked = True
                            Case Else
                                RadioButton15.Checked = True
                        End Select
                        TextBox8.Text = strItem(3)


                End Select

            Next
        End If

        i2Cnt = ListView2.Items.Count
        If i2Cnt >= 1 Then
            For i = 0 To i2Cnt - 1
                strItem(1) = ListView2.Items(i).SubItems(0).Text & ""
                strItem(2) = ListView2.Items(i).SubItems(10).Text & ""
                strItem(3) = ListView2.Items(i).SubItems(12).Text & ""
                Select Case strItem(1)
                    ' Items 2001, 2002, 2004 and 2005 have three buttons. Option "2" takes the
                    ' third button, option "1" the second, and anything else (including blank) the
                    ' first.
                    Case "2001"
                        Select Case strItem(2)
                            Case "2"
                                RadioButton19.Checked = True
                            Case "1"
                                RadioButton18.Checked = True
                            Case Else
                                RadioButton17.Checked = True
                        End Select
                        TextBox9.Text = strItem(3)
                    Case "2002"
                        Select Case strItem(2)
                            Case "2"
                                RadioButton22.Checked = True
                            Case "1"
                                RadioButton21.Checked = True
                            Case Else
                                RadioButton20.Checked = True
                        End Select
                        TextBox10.Text = strItem(3)
                    Case "2003"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton24.Checked = True
                            Case Else
                                RadioButton23.Checked = True
                        End Select
                        TextBox11.Text = strItem(3)
                    Case "2004"
                        Select Case strItem(2)
                            Case "2"
                                RadioButton27.Checked = True
                            Case "1"
                                RadioButton26.Checked = True
                            Case Else
                                RadioButton25.Checked = True
                        End Select
                        TextBox12.Text = strItem(3)
                    Case "2005"
                        Select Case strItem(2)
                            Case "2"
                                RadioButton30.Checked = True
                            Case "1"
                                RadioButton29.Checked = True
                            Case Else
                                RadioButton28.Checked = True
                        End Select
                        TextBox13.Text = strItem(3)
                    Case "2006"
                        Select Case strItem(2)
                            ' Item 2006 has only two buttons and tests option "2". A code of "1"
                            ' therefore falls to RadioButton31.
                            Case "2"
                                RadioButton32.Checked = True
                            Case Else
                                RadioButton31.Checked = True
                        End Select
                        TextBox14.Text = strItem(3)
                    Case "2007"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton34.Checked = True
                            Case Else
                                RadioButton33.Checked = True
                        End Select
                        TextBox15.Text = strItem(3)

                End Select

            Next
        End If

        ' The third list's items 3001–3007 all use two buttons, with option "1" selecting the
        ' second.
        i2Cnt = ListView3.Items.Count
        If i2Cnt >= 1 Then
            For i = 0 To i2Cnt - 1
                strItem(1) = ListView3.Items(i).SubItems(0).Text & ""
                strItem(2) = ListView3.Items(i).SubItems(10).Text & ""
                strItem(3) = ListView3.Items(i).SubItems(12).Text & ""
                Select Case strItem(1)
                    Case "3001"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton36.Checked = True
                            Case Else
                                RadioButton35.Checked = True
                        End Select
                        TextBox16.Text = strItem(3)
                    Case "3002"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton38.Checked = True
                            Case Else
                                RadioButton37.Checked = True
                        End Select
                        TextBox17.Text = strItem(3)
                    Case "3003"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton40.Checked = True
                            Case Else
                                RadioButton39.Checked = True
                        End Select
                        TextBox18.Text = strItem(3)
                    Case "3004"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton42.Checked = True
                            Case Else
                                RadioButton41.Checked = True
                        End Select
                        TextBox19.Text = strItem(3)
                    Case "3005"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton44.Checked = True
                            Case Else
                                RadioButton43.Checked = True
                        End Select
                        TextBox20.Text = strItem(3)
                    Case "3006"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton46.Checked = True
                            Case Else
                                RadioButton45.Checked = True
                        End Select
                        TextBox21.Text = strItem(3)
                    Case "3007"
                        Select Case strItem(2)
                            Case "1"
                                RadioButton48.Checked = True
                            Case Else
                                RadioButton47.Checked = True
                        End Select
                        TextBox22.Text = strItem(3)
                End Select

            Next
        End If


    End Sub

    ''' <summary>
    ''' Reloads the four ward combo boxes and the shared ward code and name table from M_WARD, in
    ''' DispOrder order. Rows with DispOrder 99 or more are left out.
    ''' </summary>
    Sub AddWard()
        Dim i, i1Cnt As Integer
        Dim strItem(10) As String
        'ComboBox
        ComboBox1.Items.Clear()
        ComboBox4.Items.Clear()
        ComboBox5.Items.Clear()
        ComboBox7.Items.Clear()

        ' ComboBox4 alone gets an all-wards entry first, so its item indexes run one higher than
        ' the other three boxes for the same ward.
        ComboBox4.Items.Add("[00]全病棟")

        ' Slots 1 to 30 of gstrByoCodeName are blanked first, so wards from an earlier load do not
        ' linger when fewer rows come back.
        For i = 1 To 30
            '病棟コード
            gstrByoCodeName(1, i) = ""
            '病棟名称
            gstrByoCodeName(2, i) = ""
        Next


        ' The slot counter starts at 1, matching the 1-based slots cleared above, rather than
        ' following the 0-based row index.
        i1Cnt = 1
        Using cn As New OleDbConnection
            Using cm As New OleDbCommand
                Using da As New OleDbDataAdapter
                    Dim ds As New DataSet
                    Dim dr As DataRow
                    Dim dt As DataTable
                    Dim strTbl As String = "M_WARD"

                    cn.ConnectionString = gstrConnKangodoMASTER
                    cm.Connection = cn
                    cm.CommandText = "SELECT * from " & strTbl & " WHERE DispOrder < 99" & " ORDER BY DispOrder"
                    da.SelectCommand = cm
                    da.Fill(ds, strTbl)
                    dt = ds.Tables(strTbl)

                    For i = 0 To dt.Rows.Count - 1

                        dr = dt.Rows(i)
                        strItem(1) = dr("Ward_Code").ToString
                        strItem(2) = dr("Ward_NameK").ToString
                        ' Each entry is "[code]name", the form GetRoomNo later parses to recover
                        ' the ward code.
                        ComboBox1.Items.Add("[" & strItem(1) & "]" & strItem(2))
                        ComboBox4.Items.Add("[" & strItem(1) & "]" & strItem(2))
                        ComboBox5.Items.Add("[" & strItem(1) & "]" & strItem(2))
                        ComboBox7.Items.Add("[" & strItem(1) & "]" & strItem(2))
                        ' Only the first 30 wards are kept in gstrByoCodeName. Later wards still
                        ' appear in the combo boxes but have no slot in the array.
                        If i1Cnt <= 30 Then
                            '病棟コード
                            gstrByoCodeName(1, i1Cnt) = strItem(1)
                            '病棟名称
                            gstrByoCodeName(2, i1Cnt) = strItem(2)
                        End If
                        i1Cnt = i1Cnt + 1
                    Next i
                End Using
            End Using
        End Using


    End Sub

    ''' <summary>
    ''' Reloads ComboBox6 with the room numbers of the ward chosen in ComboBox5, reading M_Room in
    ''' DispOrder order.
    ''' </summary>
    Sub GetRoomNo()
        Dim i1Cnt As Integer
        Dim iCount As Integer
        Dim strItem(10) As String

        strItem(10) = ComboBox5.Text & ""
        ' Blank combo text ends the call early, so the existing room list is kept.
        If Len(strItem(10)) = 0 Then Exit Sub

        Dim strWard As String = ""
        ' InStr gives the 1-based position of the first "]". Requiring at least 3 means there is
        ' at least one character between the brackets. For "[05]East" the position is 4, so the
        ' first 3 characters "[05" are taken and the "[" is removed, leaving "05".
        iCount = InStr(strItem(10), "]")
        If iCount >= 3 Then
            strWard = GetLeftString(strItem(10), iCount - 1)
            strWard = Replace(strWard, "[", "", 1)
        End If
        ' If no ward code could be parsed, the call ends here, before ComboBox6 is cleared.
        If Len(strWard) = 0 Then Exit Sub
        ComboBox6.Items.Clear()
        Using cn As New OleDbConnection
            Using cm As New OleDbCommand
                Using da As New OleDbDataAdapter
                    Dim ds As New DataSet
                    Dim dr As DataRow
                    Dim dt As DataTable
                    Dim strTbl As String = "M_Room"

                    cn.ConnectionString = gstrConnKangodoMASTER
                    cm.Connection = cn
                    ' OleDb binds "?" placeholders by position, so the parameter name added below
                    ' is not what links the value to the placeholder.
                    cm.CommandText = "SELECT * from " & strTbl & _
                                     " WHERE Ward_Code = ?" & _
                                       " ORDER BY DispOrder"
                    cm.Parameters.AddWithValue("@Ward_Code", strWard)
                    da.SelectCommand = cm
                    da.Fill(ds, strTbl)
                    dt = ds.Tables(strTbl)

                    For i1Cnt = 0 To dt.Rows.Count - 1

                        dr = dt.Rows(i1Cnt)
                        strItem(1) = dr("Ward_Code").ToString
                        strItem(2) = dr("RoomNo").ToString
                        ComboBox6.Items.Add(strItem(2))
                    Next i1Cnt
                End Using
            End Using
        End Using
        ' Clearing the text stops a room from the previously chosen ward from staying visible in
        ' the box.
        ComboBox6.Text = ""
    End Sub



    ''' <summary>
    ''' Every change of ward selection reloads the room list through GetRoomNo.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        GetRoomNo()
    End Sub

    ''' <summary>
    ''' Toggles MonthCalendar1. When showing it, the calendar is moved to Top 68 and
    ''' gstrCalenderMode is set to "01". Hiding it leaves the mode value unchanged.
    ''' </summary>
    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click
        If MonthCalendar1.Visible = True Then
            MonthCalendar1.Visible = False
        Else
            MonthCalendar1.Visible = True
            MonthCalendar1.Top = 68
            gstrCalenderMode = "01"
        End If
    End Sub

End Class
