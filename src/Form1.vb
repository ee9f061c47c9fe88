' Prepares the main form when it loads. It opens the license window, then switches the form into a
' restricted mode unless the global license mode is "01". It then runs environment and database
' setup, initializes eight list views, fills the monitor and ward choices, and resets the input
' controls and the print message globals to defaults. The controls are declared WithEvents so that
' handlers in the class can attach to their events with Handles clauses.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents ListView5 As System.Windows.Forms.ListView
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents ListView6 As System.Windows.Forms.ListView
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ListView7 As System.Windows.Forms.ListView
    Friend WithEvents ListView8 As System.Windows.Forms.ListView
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button

    ''' <summary>
    ''' Runs once, before the form first appears. Every step below executes in sequence on the UI
    ''' thread, so a slow setup call delays the form being shown.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'パスワードイベント 160916
        'パスワード 160825
        FrmLicense.Show()

        ' Only the exact string "01" keeps the full mode. Any other value takes the Else branch.
        If gstrLicenseMode = "01" Then
        Else
            ' The Then branch is empty, so a licensed run keeps the title and buttons from the
            ' designer. Only the other modes overwrite the title with the trial notice.
            Me.Text = "看護必要度管理  Daltaro Inc　試用版です。ライセンスを登録して下さい。"
            ' Visible = False hides these four buttons and blocks clicks on them, but their
            ' handlers stay attached, so code that calls them directly still runs.
            Button12.Visible = False
            Button13.Visible = False
            Button14.Visible = False
            Button38.Visible = False
        End If

        '環境設定 160316
        PathSet()

        '160824後に
        GetSQLDB()


        ' Each of the eight list views has its own setup call. All of them run before AddMonitor
        ' and AddWard in this sequence.
        InisetLV1()
        InisetLV2()
        InisetLV3()
        InisetLV4()
        InisetLV5()
        IniSetLV6()
        InisetLV7()
        InisetLV8()

        'モニタ名称、病棟名称を取得する処理
        '@160825 
        AddMonitor()

        '@160825
        AddWard()

        ResetRadioButton()

        ' Assigning False raises CheckedChanged only if the box starts out checked in the
        ' designer; otherwise the assignment has no visible effect.
        CheckBox1.Checked = False

        'デフォルトの名前を作る
        '150611　追加
        With ComboBox2
            ' The blank first item lets the user pick no value. Setting Text to the same blank
            ' afterwards makes that entry the starting choice.
            .Items.Add("")
            .Items.Add("外泊")
            .Text = ""
        End With

        'カレンダータブの表示に関する処理
        '初期起動時にカレンダータブを表示するのか否か
        'リストボックスコントロールのタブが開いている場合、ピンクのリストビューのタブが開いている場合
        gstrCalenderMode = "01"


        MonthCalendar1.SelectionRange.Start = Today

        ' Today() returns the current date with a midnight time, so all five pickers start on the
        ' same day with no time part.
        DateTimePicker1.Value = Today()
        DateTimePicker2.Value = Today()
        DateTimePicker3.Value = Today()
        DateTimePicker4.Value = Today()
        DateTimePicker5.Value = Today()

        '印刷用メッセージの初期化
        gintMsgLocation(1) = 100
        ' Elements 1 and 2 both start at 100. Element 0 is not set here, so it keeps whatever
        ' value it already had.
        gintMsgLocation(2) = 100
        ' The message text is cleared together with its positions, so every print setting begins
        ' from the same known state each time the form loads.
        gstrMsgContents = ""
    End Sub

End Class
