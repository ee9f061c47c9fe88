' Maintains nurse records per ward. On load the list view columns are built and the ward combo box
' is filled from the master database as "[code]name" entries. Button1 reads the ward code back out
' of that bracketed text and lists the ward's M_Nurse rows. Clicking a row copies name and display
' order into TextBox1 and TextBox2, which Button2 saves (insert or update keyed by name) and
' Button4 deletes by name. Ward data comes from gstrConnKangodoMASTER, nurse rows from
' gstrConnKangodoTRANS.
Imports System.Data.OleDb

Public Class FrmNurseReg

    Private Sub FrmNurseReg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The columns must exist before Button1 adds rows, and calling InisetLV1 again would
        ' append a second set of columns.
        InisetLV1()
        AddWard()
    End Sub

    ''' <summary>
    ''' Lists only wards whose DispOrder is below 99, in DispOrder order, as "[code]name", for
    ''' example "[03]East". Button1 and Button2 parse this exact format to recover the code.
    ''' </summary>
    Public Sub AddWard()
        Dim i As Integer
        Dim head(10) As String
        Dim myRow As DataRow
        Dim myTable As DataTable
        ' Cleared first so that calling AddWard again does not duplicate entries.
        ComboBox1.Items.Clear()

        Using myConnection = New OleDbConnection
            Using myCommand = New OleDbCommand()
                Using myAdapter = New OleDbDataAdapter
                    Dim MyDataSet As New DataSet()
                    Dim mst As String = "M_WARD"

                    myConnection.ConnectionString = gstrConnKangodoMASTER
                    '接続オブジェクトをコマンドオブジェクトに渡す
                    myCommand.Connection = myConnection
                    'SQLクエリの記述
                    myCommand.CommandText = "SELECT * from " & mst & " WHERE DispOrder < 99 " & "ORDER BY DispOrder"
                    'コマンドオブジェクトをデータアダプタに渡す
                    myAdapter.SelectCommand = myCommand
                    'データアダプタを使ってデータセットを生成
                    myAdapter.Fill(MyDataSet, mst)

                    'データテーブルを指定
                    myTable = MyDataSet.Tables(mst)


                    For i = 0 To myTable.Rows.Count - 1
                        myRow = myTable.Rows(i)
                        head(1) = myRow("Ward_Code").ToString()
                        head(2) = myRow("Ward_NameK").ToString()
                        ComboBox1.Items.Add("[" & head(1) & "]" & head(2))

                    Next

                End Using
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Lists the nurses of the ward chosen in ComboBox1, doing nothing when the combo is empty or
    ''' its text has no usable "[code]" prefix.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim j As Integer
        Dim myRow As DataRow
        Dim myTable As DataTable
        Dim head(20) As String
        Dim ipos As Integer
        Dim strs As String

        ' Appending "" turns a Nothing text into an empty string so Len and InStr behave.
        head(20) = ComboBox1.Text & ""

        If Len(head(20)) = 0 Then
            Exit Sub
        End If

        strs = ""

        ' For "[03]East", ipos is 4, so GetLeftString is given 3 characters and the "[" is then
        ' removed to leave the code. A "]" earlier than position 3 leaves strs empty and the
        ' method exits.
        ipos = InStr(head(20), "]")
        If ipos >= 3 Then
            strs = GetLeftString(head(20), ipos - 1)
            strs = Replace(strs, "[", "")
        End If

        If Len(strs) = 0 Then
            Exit Sub
        End If

        ListView1.Items.Clear()
        i = 0

        Using myConnection = New OleDbConnection
            Using myCommand = New OleDbCommand()
                Using myAdapter = New OleDbDataAdapter
                    Dim MyDataSet As New DataSet()
                    Dim mst As String
                    mst = "M_Nurse"

                    myConnection.ConnectionString = gstrConnKangodoTRANS
                    '接続オブジェクトをコマンドオブジェクトに渡す
                    myCommand.Connection = myConnection
                    'SQLクエリの記述
                    myCommand.CommandText = "SELECT * from " & mst & " WHERE ByoutouCode = ? ORDER BY DispOrder"
                    ' OleDb parameters bind by position, not by name, so their order must match
                    ' the "?" placeholders.
                    myCommand.Parameters.AddWithValue("?", strs)
                    'コマンドオブジェクトをデータアダプタに渡す
                    myAdapter.SelectCommand = myCommand
                    'データアダプタを使ってデータセットを生成
                    myAdapter.Fill(MyDataSet, mst)

                    'データテーブルを指定
                    myTable = MyDataSet.Tables(mst)

                    For j = 0 To myTable.Rows.Count - 1
                        myRow = myTable.Rows(j)
                        head(1) = myRow("Operator_NameK").ToString()
                        head(2) = myRow("DispOrder").ToString()
                        '見出しを作成
                        head(3) = GetRightString("0000" & head(2), 2)
                        With ListView1
                            ' The second argument is an image index, not a position; i still
                            ' matches the new item's index because items are appended in order
                            ' before any sort.
                            .Items.Add(head(3), i)
                            .Items(i).SubItems.Add(head(1))
                            .Items(i).SubItems.Add(head(2))
                        End With
                        i = i + 1
                    Next
                End Using
            End Using
        End Using
        '順序整備
        ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        ' Sorting compares the item text, i.e. the padded order in the hidden first column;
        ' Sorting is reset to None afterwards so later additions are not re-sorted automatically.
        ListView1.Sort()
        ListView1.Sorting = System.Windows.Forms.SortOrder.None

    End Sub
    ''' <summary>
    ''' The zero-width first column carries the sort key, leaving SubItems(1) as the name and
    ''' SubItems(2) as the raw order, which ListView1_Click reads.
    ''' </summary>
    Public Sub InisetLV1()

        With ListView1
            .FullRowSelect = True
            .GridLines = True
            .View = System.Windows.Forms.View.Details
            .Columns.Add("", 0, HorizontalAlignment.Left)
            .Columns.Add("職員名", 200, HorizontalAlignment.Left)
            .Columns.Add("表示順", 100, HorizontalAlignment.Left)
        End With

    End Sub

    ''' <summary>
    ''' Copies the clicked row's name and order into the text boxes used by Button2 and Button4.
    ''' </summary>
    Private Sub ListView1_Click(sender As Object, e As EventArgs) Handles ListView1.Click
        Dim itmax As Integer

        itmax = ListView1.Items.Count

        If itmax = 0 Then
            Exit Sub
        End If

        TextBox1.Text = ListView1.SelectedItems(0).SubItems(1).Text & ""
        TextBox2.Text = ListView1.SelectedItems(0).SubItems(2).Text & ""

    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Saves TextBox1's name with the selected ward code and TextBox2's order, inserting when no
    ''' row has that name and updating otherwise. ListView1 is not refreshed; Button1 must be
    ''' clicked again.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim wMyConnection As OleDbConnection
        Dim wCmd As OleDbCommand

        Dim wMyRd As OleDbDataReader

        Dim ipos As Integer
        Dim head(20) As String
        Dim wMst As String

        Dim wStr As String

        Dim wOperator As String

        wOperator = TextBox1.Text & ""

        head(20) = ComboBox1.Text & ""
        If Len(head(20)) = 0 Or Len(wOperator) = 0 Then
            Exit Sub
        End If

        ' Same ward-code parsing as Button1; head(19) holds the code and head(18) the order text.
        head(19) = ""
        ipos = InStr(head(20), "]")
        If ipos >= 3 Then
            head(19) = GetLeftString(head(20), ipos - 1)
            head(19) = Replace(head(19), "[", "")
        End If
        If Len(head(19)) = 0 Then
            Exit Sub
        End If

        head(18) = TextBox2.Text & ""

        wMyConnection = New OleDbConnection
        wCmd = New OleDbCommand()

        Try
            wMst = "M_Nurse"

            wMyConnection.ConnectionString = gstrConnKangodoTRANS

            wCmd.Connection = wMyConnection
            'データ存在チェック
            wCmd.CommandText = "SELECT * from " & wMst & " WHERE Operator_NameK = ?"
            wCmd.Parameters.AddWithValue("?", wOperator)
            wMyConnection.Open()
            wMyRd = wCmd.ExecuteReader()

            ' "00" marks no existing row with this name, "01" an existing one.
            wStr = "00"

            If Not (wMyRd.HasRows) Then
                wStr = "00"
            Else
                wStr = "01"
            End If

            ' The reader must be closed before the same connection runs the next command.
            wMyRd.Close()

            ' Cleared so the lookup's name parameter does not shift the positional parameters of
            ' the write.
            wCmd.Parameters.Clear()
            If wStr = "00" Then
                wCmd.CommandText = "INSERT INTO " & wMst & " (ByoutouCode,Operator_NameK,DispOrder)" & " VALUES ( ?,?,?)"
                wCmd.Parameters.AddWithValue("?", head(19))
                wCmd.Parameters.AddWithValue("?", wOperator)
                wCmd.Parameters.AddWithValue("?", head(18))
                wCmd.ExecuteNonQuery()
            Else
                ' Every row with this name is moved to the selected ward and given the new order.
                wCmd.CommandText = "UPDATE " & wMst & " SET ByoutouCode = ?,Operator_NameK = ?,DispOrder = ? WHERE Operator_NameK = ?"
                wCmd.Parameters.AddWithValue("?", head(19))
                wCmd.Parameters.AddWithValue("?", wOperator)
                wCmd.Parameters.AddWithValue("?", head(18))
                wCmd.Parameters.AddWithValue("?", wOperator)
                wCmd.ExecuteNonQuery()
            End If

            wMyConnection.Close()

        Catch ex As Exception
            ' Closing here releases the connection when any step above throws.
            wMyConnection.Close()
            MessageBox.Show("SQLアクセスエラー")
        End Try

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Deletes every M_Nurse row whose name equals TextBox1, regardless of ward, and reports
    ''' success. ListView1 keeps showing the row until Button1 reloads it.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim wMyConnection As OleDbConnection
        Dim wCmd As OleDbCommand

        Dim wMyRd As OleDbDataReader

        Dim wMst As String

        Dim wOperator As String

        wOperator = TextBox1.Text & ""
        If Len(wOperator) = 0 Then
            Exit Sub
        End If

        wMyConnection = New OleDbConnection
        wCmd = New OleDbCommand()

        Try
            wMst = "M_Nurse"

            wMyConnection.ConnectionString = gstrConnKangodoTRANS

            wCmd.Connection = wMyConnection
            wCmd.CommandText = "DELETE from " & wMst & " WHERE Operator_NameK = ?"
            wCmd.Parameters.AddWithValue("?", wOperator)
            wMyConnection.Open()
            ' The DELETE runs through ExecuteReader; the reader returns no rows and is closed
            ' before the connection.
            wMyRd = wCmd.ExecuteReader()

            wMyRd.Close()
            wMyConnection.Close()

            MsgBox("削除しました。")

        Catch ex As Exception
            wMyConnection.Close()
            MessageBox.Show("SQLアクセスエラー")
        End Try

    End Sub
End Class
