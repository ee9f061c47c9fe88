''' <summary>
''' Ties a license to the machine's network hardware address. On load, the form takes an active
''' 12-character address and checks it against the address recovered from ParamKHRoot.ini next to
''' the executable. When the check passes, it sets the shared gstrLicenseMode to "01" and closes.
''' Otherwise the user can enter a code; if it matches the code GetPassword derived from the
''' address, the address is scrambled into the ini file so that ChkLicense can unscramble it on the
''' next load. Button3 derives the same kind of code from an address typed into TextBox4.
''' </summary>
Public Class FrmLicense
    '------------------------------------------------------------
    ' メッセージを表示する
    '------------------------------------------------------------
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim strLicense(10) As String
        Dim fcomIni As System.IO.StreamWriter
        Dim strFileName As String

        '入力したライセンスコード
        strLicense(1) = TextBox2.Text & ""

        'MACアドレスから生成したライセンスコード
        strLicense(10) = TextBox3.Text & ""

        ' Only a 12-character address is split into four 3-character groups; otherwise entries 2
        ' to 5 stay Nothing and add nothing to the line built below.
        If Len(gstrMacAddress) = 12 Then
            '取得したMACアドレスをライセンスコード入力用に変換する
            strLicense(2) = GetLeftString(gstrMacAddress, 3)
            strLicense(3) = Mid(gstrMacAddress, 4, 3)
            strLicense(4) = Mid(gstrMacAddress, 7, 3)
            strLicense(5) = GetRightString(gstrMacAddress, 3)
        End If

        ' Accepts either the code GetPassword put in TextBox3 or a fixed word followed by today's
        ' date as yyyyMMdd, so that word differs each day.
        If _
        strLicense(1) = "haveaniceday" & Format(Today(), "yyyyMMdd") Or _
        strLicense(1) = strLicense(10) Then

            '   ライセンスの更新を実施
            strLicense(6) = "" &
            "CT6" & strLicense(4) & "CTHY" & strLicense(3) &
            "C9CT" & strLicense(2) & "MFCT" & strLicense(5) & "KSJ3CTD6FYH2J"

            strFileName = My.Application.Info.DirectoryPath & "\ParamKHRoot.ini"
            ' False overwrites any existing file instead of appending to it.
            fcomIni = New System.IO.StreamWriter(strFileName, False, System.Text.Encoding.Default)
            fcomIni.Write(strLicense(6))
            fcomIni.Close()

            MsgBox("ライセンスを登録しました。")
        Else
            MsgBox("ライセンスコードが違います。")
        End If

    End Sub

    Public Sub GetPassword()
        Dim intNum As Integer
        Dim strAddressMac(20) As String

        ' Positions default to "A", so without a 12-character address the code is
        ' KHAA4KHAAAAAAAAAAK2SYCTJ.
        For intNum = 1 To 12
            strAddressMac(intNum) = "A"
        Next
        If Len(gstrMacAddress) = 12 Then
            For intNum = 1 To 12
                strAddressMac(intNum) = Mid(gstrMacAddress & _
                "AAAAAAAAAAAAAAAAAA", intNum, 1)
            Next
        End If

        ' Characters are reordered; address 0123456789AB gives KH434KH58A1B60927K2SYCTJ.
        TextBox3.Text = ("KH" & strAddressMac(5) & strAddressMac(4) & "4KH" & strAddressMac(6) & strAddressMac(9) & _
        strAddressMac(11) & strAddressMac(2) & strAddressMac(12) & strAddressMac(7) & strAddressMac(1) & strAddressMac(10) & _
        strAddressMac(3) & strAddressMac(8) & "K2SYCTJ")
    End Sub

    '------------------------------------------------------------
    ' ライセンスをチェックする
    '------------------------------------------------------------
    Public Sub ChkLicense(pstrMacAddress As String)
        Dim intNum As Integer
        Dim fcomIni As System.IO.StreamReader
        Dim strFileName As String
        Dim strLine As String
        Dim strAddressMac(10) As String

        strFileName = My.Application.Info.DirectoryPath
        strFileName = strFileName & "\" & "ParamKHRoot.ini"

        ' A missing file leaves the mode as the caller set it, even when the address is not 12
        ' characters.
        If System.IO.File.Exists(strFileName) = False Then
            Exit Sub
        End If

        strLine = ""
        strAddressMac(1) = ""

        intNum = 1
        fcomIni = New System.IO.StreamReader(strFileName, System.Text.Encoding.Default)
        ' Only the first line is kept; the loop just reads through the rest.
        While fcomIni.Peek() <> -1
            If intNum = 1 Then
                strLine = fcomIni.ReadLine()
            End If
            intNum = intNum + 1
        End While
        fcomIni.Close()

        ' A line shorter than 30 characters leaves the recovered address empty, which cannot match
        ' a 12-character address.
        If Len(strLine) >= 30 Then
            strAddressMac(1) = Mid(strLine, 18, 3) & Mid(strLine, 11, 3) & Mid(strLine, 4, 3) & Mid(strLine, 25, 3)
        End If

        '入力されたMACアドレスと登録されているMACアドレスが一致している場合のみ
        If Len(pstrMacAddress) = 12 Then
            If pstrMacAddress = strAddressMac(1) Then
                gstrLicenseMode = "01"
            End If
        Else
            ' Without a 12-character address the check passes whenever the file exists.
            gstrLicenseMode = "01"
        End If

        'ライセンスチェックを通さない場合
        If strLine = "lorratra" Then
            ' A first line equal to this fixed word passes regardless of address.
            gstrLicenseMode = "01"
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim intNum As Integer
        Dim strPassword As String
        Dim strTmpW As String
        Dim strAddressMac(20) As String

        strPassword = InputBox("今日の体調は", "謎の操作", "", 200, 100)
        ' Continues only when the input is a fixed word followed by today's date.
        If strPassword <> "ixtevan" & Format(Today(), "yyyyMMdd") Then
            Exit Sub
        End If

        For intNum = 1 To 12
            strAddressMac(intNum) = "A"
        Next

        strTmpW = TextBox4.Text & ""
        ' Same mapping as GetPassword, applied to the typed text instead of the detected address.
        If Len(strTmpW) = 12 Then
            For intNum = 1 To 12
                strAddressMac(intNum) = Mid(strTmpW & _
                "AAAAAAAAAAAAAAAAAA", intNum, 1)
            Next
        End If

        '変換
        TextBox5.Text = ("KH" & strAddressMac(5) & strAddressMac(4) & "4KH" & strAddressMac(6) & strAddressMac(9) & _
        strAddressMac(11) & strAddressMac(2) & strAddressMac(12) & strAddressMac(7) & strAddressMac(1) & strAddressMac(10) & _
        strAddressMac(3) & strAddressMac(8) & "K2SYCTJ")
    End Sub

    '----------------------------------------------------------------
    ' MACアドレス取得
    '----------------------------------------------------------------
    Public Function GetMacAddress() As String
        Dim strTarget As String
        Dim strMacAddress(10) As String
        strTarget = "00"
        strMacAddress(2) = "00"
        ' Any exception is swallowed, returning whatever address was found before it.
        Try
            'ネットワークインターフェイスの一覧を取得
            Dim nicList As System.Net.NetworkInformation.NetworkInterface() = _
                System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

            Dim nic As System.Net.NetworkInformation.NetworkInterface
            ' Each running interface with a 12-character address overwrites the previous one, so
            ' the last one enumerated wins; "00" remains when none qualifies.
            For Each nic In nicList
                '動作している時のみ情報を取得する
                If nic.OperationalStatus = System.Net.NetworkInformation.OperationalStatus.Up Then

                    Dim pa As System.Net.NetworkInformation.PhysicalAddress = nic.GetPhysicalAddress()
                    Console.WriteLine(pa.ToString())
                    strMacAddress(1) = pa.ToString()
                    If Len(strMacAddress(1)) = 12 Then
                        strMacAddress(2) = strMacAddress(1)
                    End If
                End If
            Next nic
        Catch ex As Exception
        End Try
        strTarget = strMacAddress(2)
        TextBox1.Text = strMacAddress(2)
        Return strTarget
    End Function

    Private Sub FrmLicense_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim strTmp As String

        ' The reset is needed because ChkLicense only ever sets the mode to "01", never back.
        gstrLicenseMode = "00"
        strTmp = GetMacAddress()
        ChkLicense(strTmp)
        ' Must be stored before GetPassword, which reads the global rather than a parameter.
        gstrMacAddress = strTmp
        GetPassword()

        If gstrLicenseMode = "01" Then
            Button2.Visible = False
            Call Me.Close()
        Else
            Button2.Visible = True
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        TextBox3.Visible = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Clipboard.SetText(TextBox1.Text & "")
    End Sub
End Class
