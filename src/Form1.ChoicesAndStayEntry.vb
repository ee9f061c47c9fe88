' Wires up the form's buttons and radio buttons and saves one patient record from the form to the
' database. Each radio button turns magenta while checked and goes back to its group's base colour
' when unchecked. One group of radio buttons also empties and hides ListBox1. Button38 reads the
' patient and ward fields, checks table T_NSDATA01 for a row with the Satsuei_ID in TextBox36, and
' then inserts or updates that row. The InisetLV methods set the column layout of ListView1 to
' ListView4, and Button3 and Button4 swap which list view and its buttons are shown.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
	
	'病棟
	Private Sub RadioButton47_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton47.CheckedChanged
		' Light-orange group: when checked the button turns magenta (255,128,255), and when
		' unchecked it goes back to its base colour (255,224,192).
		With RadioButton47
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' Same colour swap as RadioButton47. When buttons share a container, checking one also raises
	''' this event on the button being unchecked, and that is how the old choice loses its
	''' highlight.
	''' </summary>
	Private Sub RadioButton45_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton45.CheckedChanged
		With RadioButton45
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-yellow group: the colour swap uses the base colour (255,255,192), and any change of
	''' state also clears and hides ListBox1.
	''' </summary>
	Private Sub RadioButton1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton1.CheckedChanged
		With RadioButton1
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
			End If
		End With
		' This runs for both the newly checked button and the one just unchecked, so one switch
		' clears the list twice. A list filled for the earlier choice is hidden either way.
		ListBox1.Items.Clear()
		ListBox1.Visible = False
	End Sub
	''' <summary>
	''' Light-yellow group handler, with the same colour swap and ListBox1 reset as RadioButton1.
	''' </summary>
	Private Sub RadioButton10_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton10.CheckedChanged
		With RadioButton10
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
			End If
		End With
		' Clearing before hiding leaves ListBox1 empty until some other code fills it again.
		ListBox1.Items.Clear()
		ListBox1.Visible = False
	End Sub
	''' <summary>
	''' Light-yellow group, same behaviour as RadioButton1.
	''' </summary>
	Private Sub RadioButton11_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton11.CheckedChanged
		With RadioButton11
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
			End If
		End With
		ListBox1.Items.Clear()
		ListBox1.Visible = False
	End Sub
	''' <summary>
	''' Light-yellow group, same behaviour as RadioButton1.
	''' </summary>
	Private Sub RadioButton12_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton12.CheckedChanged
		With RadioButton12
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
			End If
		End With
		ListBox1.Items.Clear()
		ListBox1.Visible = False
	End Sub
	''' <summary>
	''' Light-yellow group, same behaviour as RadioButton1.
	''' </summary>
	Private Sub RadioButton13_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton13.CheckedChanged
		With RadioButton13
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
			End If
		End With
		ListBox1.Items.Clear()
		ListBox1.Visible = False
	End Sub
	''' <summary>
	''' Light-yellow group, same behaviour as RadioButton1.
	''' </summary>
	Private Sub RadioButton14_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton14.CheckedChanged
		With RadioButton14
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
			End If
		End With
		ListBox1.Items.Clear()
		ListBox1.Visible = False
	End Sub
	''' <summary>
	''' Light-yellow group, same behaviour as RadioButton1.
	''' </summary>
	Private Sub RadioButton15_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton15.CheckedChanged
		With RadioButton15
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
			End If
		End With
		ListBox1.Items.Clear()
		ListBox1.Visible = False
	End Sub
	''' <summary>
	''' Light-yellow group, same behaviour as RadioButton1.
	''' </summary>
	Private Sub RadioButton16_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton16.CheckedChanged
		With RadioButton16
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
			End If
		End With
		ListBox1.Items.Clear()
		ListBox1.Visible = False
	End Sub
	''' <summary>
	''' Light-cyan group: the colour changes between magenta and (192,255,255), and ListBox1 is not
	''' touched.
	''' </summary>
	Private Sub RadioButton17_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton17.CheckedChanged
		With RadioButton17
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton18_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton18.CheckedChanged
		With RadioButton18
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton19_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton19.CheckedChanged
		With RadioButton19
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-yellow group. Unlike the light-cyan and light-orange handlers, it also resets
	''' ListBox1.
	''' </summary>
	Private Sub RadioButton2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton2.CheckedChanged
		With RadioButton2
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
			End If
		End With
		ListBox1.Items.Clear()
		ListBox1.Visible = False
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton20_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton20.CheckedChanged
		With RadioButton20
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton21_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton21.CheckedChanged
		With RadioButton21
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton22_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton22.CheckedChanged
		With RadioButton22
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton23_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton23.CheckedChanged
		With RadioButton23
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton24_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton24.CheckedChanged
		With RadioButton24
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton25_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton25.CheckedChanged
		With RadioButton25
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton26_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton26.CheckedChanged
		With RadioButton26
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton27_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton27.CheckedChanged
		With RadioButton27
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton28_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton28.CheckedChanged
		With RadioButton28
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton29_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton29.CheckedChanged
		With RadioButton29
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-yellow group, with the colour swap and ListBox1 reset.
	''' </summary>
	Private Sub RadioButton3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton3.CheckedChanged
		With RadioButton3
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
			End If
		End With
		ListBox1.Items.Clear()
		ListBox1.Visible = False
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton30_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton30.CheckedChanged
		With RadioButton30
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton31_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton31.CheckedChanged
		With RadioButton31
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton32_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton32.CheckedChanged
		With RadioButton32
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton33_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton33.CheckedChanged
		With RadioButton33
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-cyan group, colour swap only.
	''' </summary>
	Private Sub RadioButton34_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton34.CheckedChanged
		With RadioButton34
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-orange group, colour swap only, the same as RadioButton47.
	''' </summary>
	Private Sub RadioButton35_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton35.CheckedChanged
		With RadioButton35
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-orange group, colour swap only.
	''' </summary>
	Private Sub RadioButton36_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton36.CheckedChanged
		With RadioButton36
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-orange group, colour swap only.
	''' </summary>
	Private Sub RadioButton37_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton37.CheckedChanged
		With RadioButton37
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-orange group, colour swap only.
	''' </summary>
	Private Sub RadioButton38_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton38.CheckedChanged
		With RadioButton38
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-orange group, colour swap only.
	''' </summary>
	Private Sub RadioButton39_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton39.CheckedChanged
		With RadioButton39
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-yellow group, with the colour swap and ListBox1 reset.
	''' </summary>
	Private Sub RadioButton4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton4.CheckedChanged
		With RadioButton4
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
			End If
		End With
		ListBox1.Items.Clear()
		ListBox1.Visible = False
	End Sub
	''' <summary>
	''' Light-orange group, colour swap only.
	''' </summary>
	Private Sub RadioButton40_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton40.CheckedChanged
		With RadioButton40
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-orange group, colour swap only.
	''' </summary>
	Private Sub RadioButton41_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton41.CheckedChanged
		With RadioButton41
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-orange group, colour swap only.
	''' </summary>
	Private Sub RadioButton42_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton42.CheckedChanged
		With RadioButton42
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-orange group, colour swap only.
	''' </summary>
	Private Sub RadioButton43_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton43.CheckedChanged
		With RadioButton43
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-orange group, colour swap only.
	''' </summary>
	Private Sub RadioButton44_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton44.CheckedChanged
		With RadioButton44
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-orange group, colour swap only.
	''' </summary>
	Private Sub RadioButton46_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton46.CheckedChanged
		With RadioButton46
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' Light-orange group, colour swap only.
	''' </summary>
	Private Sub RadioButton48_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton48.CheckedChanged
		With RadioButton48
			If .Checked = True Then
				.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
			Else
				.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
			End If
		End With
	End Sub
	''' <summary>
	''' One handler serves three buttons (Button18, Button23, Button29), and each of them closes the
	''' form.
	''' </summary>
	Private Sub Button18_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button18.Click, Button23.Click, Button29.Click
		Me.Close()
	End Sub
    ''' <summary>
    ''' Saves the on-screen patient, ward and date fields as one T_NSDATA01 row keyed by Satsuei_ID.
    ''' It first runs a SELECT to decide between INSERT and UPDATE, then reports the result through
    ''' FrmMsg.
    ''' </summary>
    Private Sub Button38_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button38.Click

        ' The same command object runs the SELECT and then the INSERT or UPDATE, on one
        ' connection.
        Dim SQLcmd As OleDbCommand
        Dim SQLcn As OleDbConnection
        Dim drA As OleDbDataReader
        Dim ExistFlg As String
        ' Slots 1 to 13 hold the column values. Slot 20 holds the raw ward text before it is
        ' split.
        Dim strArrKango(20) As String
        Dim pos As Integer

        Dim strTableName As String

        '看護記録から患者情報を登録する

        Dim strSatsueiID As String

        ' Appending "" gives an empty string instead of Nothing, so the Len test below works.
        strSatsueiID = TextBox36.Text & ""
        If Len(strSatsueiID) = 0 Then
            ' A blank ID is replaced by a 14-digit timestamp, precise to the second. It is written
            ' back to TextBox36, so a second click on the same form finds this row and updates it
            ' instead of inserting a new one.
            strSatsueiID = Format(Now, "yyyyMMddHHmmss")
            TextBox36.Text = strSatsueiID
        End If

        ' These two slots are preset to empty so that ward text without a "]" stores empty code
        ' and name values.
        strArrKango(4) = ""
        strArrKango(11) = ""

        '病棟・病室
        strArrKango(20) = ComboBox5.Text & ""

        ' InStr gives 0 when there is no "]", which fails the test.
        pos = InStr(strArrKango(20), "]")
        ' Example: "[A01]East" gives pos 5, so 5 - 1 = 4 characters are passed to GetLeftString.
        ' After "[" is removed, slot 11 holds the ward code, and Mid from position 6 gives "East"
        ' in slot 4. The test needs at least two characters before "]".
        If pos >= 3 Then
            strArrKango(11) = GetLeftString(strArrKango(20), pos - 1)
            ' Only "[" is stripped here, because the "]" itself lies outside the pos - 1
            ' characters passed above.
            strArrKango(11) = Replace(strArrKango(11), "[", "")

            ' Mid with no length takes everything after "]". A "]" at the very end gives an empty
            ' ward name.
            strArrKango(4) = Mid(strArrKango(20), pos + 1)
        End If

        '退院予定日
        strArrKango(1) = Replace(TextBox34.Text & "", "/", "")

        '入院日
        strArrKango(2) = Replace(TextBox33.Text & "", "/", "")

        '病室
        strArrKango(5) = ComboBox6.Text & ""

        '患者ＩＤ
        strArrKango(6) = TextBox27.Text & ""

        '漢字氏名
        strArrKango(7) = TextBox28.Text & ""

        'カナ氏名
        strArrKango(8) = TextBox29.Text & ""

        '生年月日
        strArrKango(9) = Replace(TextBox31.Text & "", "/", "")

        '性別
        strArrKango(10) = TextBox30.Text & ""

        '転棟
        strArrKango(12) = TextBox35.Text & ""

        '保守更新ＹＭＤ
        strArrKango(13) = Format(Today, "yyyyMMdd")

        ' Both objects are created before the Try, so the Catch can call Close on the connection
        ' even when the failure happens before Open.
        SQLcn = New OleDbConnection
        SQLcmd = New OleDbCommand

        Try
            ' The table name is kept in a variable for the INSERT and UPDATE text. The SELECT
            ' above names the table directly.
            strTableName = "T_NSDATA01"
            '***データベースオープン
            SQLcn.ConnectionString = gstrConnKangodoTRANS
            '***SQL文指定
            SQLcmd.Connection = SQLcn

            'テーブル名 T_NSDATA01
            SQLcmd.CommandText = "SELECT * FROM T_NSDATA01 Where Satsuei_ID = ?"
            ' OleDb binds "?" placeholders by position, not by name, so the "@" names here only
            ' need to be in the right order.
            SQLcmd.Parameters.AddWithValue("@Satsuei_ID", strSatsueiID)

            SQLcn.Open()
            ' HasRows only tells whether any row matches the ID. No field of the existing row is
            ' read.
            drA = SQLcmd.ExecuteReader()

            ' "00" means no row exists yet and "01" means one does. Only "00" leads to the INSERT
            ' branch.
            ExistFlg = "00"

            If drA.HasRows = False Then
                '新規
                ExistFlg = "00"
            Else
                '既存
                ExistFlg = "01"
            End If
            ' The reader must be closed before this connection can run another command.
            drA.Close()

            ' Without this, the SELECT's parameter would stay first in the list and shift every
            ' later "?" by one.
            SQLcmd.Parameters.Clear()

            ' INSERT writes all 13 columns. Slot 3 of the array is not used, because Satsuei_ID
            ' comes from strSatsueiID.
            If ExistFlg = "00" Then
                'テーブル名 T_NSDATA01
                SQLcmd.CommandText = "INSERT INTO " & strTableName & " " &
                    "(TaiinDate,NyuDate,Satsuei_ID,Hosp_Ward,ByouRoom," &
                    "Kanja_ID,Kanja_NameK,Kanja_NameA,Kanja_Birth,Kanja_Gend," &
                    "Hosp_WardCode,Tentou,Maint_Ymd) " &
                    "VALUES ( ?,?,?,?,?,?,?,?,?,?,?,?,?)"
                ' The order of these AddWithValue calls must follow the column list in the INSERT
                ' text exactly, because values bind by position.
                SQLcmd.Parameters.AddWithValue("@TaiinDate", strArrKango(1))
                SQLcmd.Parameters.AddWithValue("@NyuDate", strArrKango(2))
                SQLcmd.Parameters.AddWithValue("@Satsuei_ID", strSatsueiID)
                SQLcmd.Parameters.AddWithValue("@Hosp_Ward", strArrKango(4))
                SQLcmd.Parameters.AddWithValue("@ByouRoom", strArrKango(5))
                SQLcmd.Parameters.AddWithValue("@Kanja_ID", strArrKango(6))
                SQLcmd.Parameters.AddWithValue("@Kanja_NameK", strArrKango(7))
                SQLcmd.Parameters.AddWithValue("@Kanja_NameA", strArrKango(8))
                SQLcmd.Parameters.AddWithValue("@Kanja_Birth", strArrKango(9))
                SQLcmd.Parameters.AddWithValue("@Kanja_Gend", strArrKango(10))
                SQLcmd.Parameters.AddWithValue("@Hosp_WardCode", strArrKango(11))
                SQLcmd.Parameters.AddWithValue("@Tentou", strArrKango(12))
                SQLcmd.Parameters.AddWithValue("@Maint_Ymd", strArrKango(13))
                ' Any database error here, such as a constraint violation, jumps to the Catch.
                SQLcmd.ExecuteNonQuery()
            Else
                'テーブル名 T_NSDATA01
                SQLcmd.CommandText = "UPDATE " & strTableName & " " &
                    "SET " &
                    "TaiinDate = ?," &
                    "NyuDate = ?," &
                    "Satsuei_ID = ?," &
                    "Hosp_Ward = ?," &
                    "ByouRoom = ?," &
                    "Kanja_ID = ?," &
                    "Kanja_NameK = ?," &
                    "Kanja_NameA = ?," &
                    "Kanja_Birth = ?," &
                    "Kanja_Gend = ?," &
                    "Hosp_WardCode = ?," &
                    "Tentou = ?," &
                    "Maint_Ymd = ? " &
                    "WHERE Satsuei_ID = ?"
                ' The UPDATE has 14 placeholders: 13 SET values in the same order as the INSERT,
                ' then the WHERE key. Satsuei_ID is set to the value it is matched on, so the key
                ' stays the same.
                SQLcmd.Parameters.AddWithValue("@TaiinDate", strArrKango(1))
                SQLcmd.Parameters.AddWithValue("@NyuDate", strArrKango(2))
                SQLcmd.Parameters.AddWithValue("@Satsuei_ID", strSatsueiID)
                SQLcmd.Parameters.AddWithValue("@Hosp_Ward", strArrKango(4))
                SQLcmd.Parameters.AddWithValue("@ByouRoom", strArrKango(5))
                SQLcmd.Parameters.AddWithValue("@Kanja_ID", strArrKango(6))
                SQLcmd.Parameters.AddWithValue("@Kanja_NameK", strArrKango(7))
                SQLcmd.Parameters.AddWithValue("@Kanja_NameA", strArrKango(8))
                SQLcmd.Parameters.AddWithValue("@Kanja_Birth", strArrKango(9))
                SQLcmd.Parameters.AddWithValue("@Kanja_Gend", strArrKango(10))
                SQLcmd.Parameters.AddWithValue("@Hosp_WardCode", strArrKango(11))
                SQLcmd.Parameters.AddWithValue("@Tentou", strArrKango(12))
                SQLcmd.Parameters.AddWithValue("@Maint_Ymd", strArrKango(13))
                ' This binds to the last "?", the one in WHERE. The different parameter name does
                ' not matter, because only its position counts.
                SQLcmd.Parameters.AddWithValue("@Where_Satsuei_ID", strSatsueiID)
                SQLcmd.ExecuteNonQuery()
            End If

            ' The connection is closed only on success here. The Catch closes it on failure.
            SQLcn.Close()

            ' The message position is offset from the form's top-left corner. Both globals and
            ' gstrMsgContents are set before FrmMsg.Show is called.
            gintMsgLocation(1) = Me.Top + 500
            gintMsgLocation(2) = Me.Left + 800
            gstrMsgContents = "登録しました。"
            FrmMsg.Show()

        Catch ex As Exception
            ' Calling Close on an OleDbConnection that is already closed, or was never opened,
            ' does nothing, so this is safe whichever step failed. The exception detail in ex is
            ' not shown to the user.
            SQLcn.Close()
            gintMsgLocation(1) = Me.Top + 500
            gintMsgLocation(2) = Me.Left + 800
            ' Every failure in the Try block gets this same generic message, whether it came from
            ' the connection, the SELECT or the write.
            gstrMsgContents = "SQLアクセスエラー" & vbCrLf & "システム管理者のご連絡下さい。"
            FrmMsg.Show()
        End Try

    End Sub
	'kango_setting
	Public Sub InisetLV4()
		' Sets up the ListView4 columns in report view. The columns are only added, never cleared,
		' so a second call would append a duplicate set.
		With ListView4
			'1行選択、グリッドライン付き
			.FullRowSelect = True
			.GridLines = True
			'複数行選択の不可
			.MultiSelect = False
			'行の表示形式：レポート形式
			.View = System.Windows.Forms.View.Details
			'列の設定
			.Columns.Add("sortCol", 0, HorizontalAlignment.Left)
			' Zero-width columns are hidden but still take an index. Code that fills rows must
			' place its sub-items at these exact positions, counting from sortCol at 0.
			.Columns.Add("seqno", 0, HorizontalAlignment.Left)
			.Columns.Add("入院日", 80, HorizontalAlignment.Left)
			.Columns.Add("病棟", 80, HorizontalAlignment.Left)
			.Columns.Add("病室", 60, HorizontalAlignment.Left)
			.Columns.Add("対象", 50, HorizontalAlignment.Left)
			' The columns at indexes 6 and 7 are unlabelled and hidden.
			.Columns.Add("", 0, HorizontalAlignment.Left)
			.Columns.Add("", 0, HorizontalAlignment.Left)
			.Columns.Add("患者ID", 80, HorizontalAlignment.Left)
			.Columns.Add("患者名", 100, HorizontalAlignment.Left)
			.Columns.Add("カナ", 100, HorizontalAlignment.Left)
			.Columns.Add("生年月日", 80, HorizontalAlignment.Left)
			.Columns.Add("性別", 50, HorizontalAlignment.Left)
			' The last three columns, at indexes 13 to 15, are also hidden, which gives 16 columns
			' in all.
			.Columns.Add("", 0, HorizontalAlignment.Left)
			.Columns.Add("", 0, HorizontalAlignment.Left)
			.Columns.Add("", 0, HorizontalAlignment.Left)
		End With
	End Sub
	'左側一覧
	Public Sub InisetLV3()
		' ListView3 gets the same 13-column layout as ListView1 and ListView2, so rows built for
		' one can be read by the same column indexes in the others.
		With ListView3
			'1行選択、グリッドライン付き
			.FullRowSelect = True
			.GridLines = True
			'複数行選択の不可
			.MultiSelect = False
			
			'行の表示形式：レポート形式
			.View = View.Details
			'列の設定
			.Columns.Add("Code", 0, HorizontalAlignment.Left)
			' Only index 3 (300 px) and indexes 7 and 9 (180 px each) have a width. Every other
			' column is kept at zero width.
			.Columns.Add("Ctg", 0, HorizontalAlignment.Left)
			.Columns.Add("条件ﾃﾞｰﾀ", 0, HorizontalAlignment.Left)
			.Columns.Add("ﾁｪｯｸ項目", 300, HorizontalAlignment.Left)
			.Columns.Add("Remark1", 0, HorizontalAlignment.Left)
			.Columns.Add("Remark2", 0, HorizontalAlignment.Left)
			.Columns.Add("Remark3", 0, HorizontalAlignment.Left)
			' The visible columns at indexes 7 and 9 each come just before a hidden "点数" column,
			' at indexes 8 and 10.
			.Columns.Add("", 180, HorizontalAlignment.Left)
			.Columns.Add("点数", 0, HorizontalAlignment.Left)
			.Columns.Add("", 180, HorizontalAlignment.Left)
			.Columns.Add("点数", 0, HorizontalAlignment.Left)
			.Columns.Add("memo", 0, HorizontalAlignment.Left)
			.Columns.Add("memo", 0, HorizontalAlignment.Left)
		End With
	End Sub

	''' <summary>
	''' Same column setup as InisetLV3, applied to ListView2.
	''' </summary>
	Public Sub InisetLV2()

		With ListView2
			'1行選択、グリッドライン付き
			.FullRowSelect = True
			.GridLines = True
			'複数行選択の不可
			.MultiSelect = False
			
			'行の表示形式：レポート形式
			.View = View.Details
			'列の設定
			.Columns.Add("Code", 0, HorizontalAlignment.Left)
			.Columns.Add("Ctg", 0, HorizontalAlignment.Left)
			.Columns.Add("条件ﾃﾞｰﾀ", 0, HorizontalAlignment.Left)
			.Columns.Add("ﾁｪｯｸ項目", 300, HorizontalAlignment.Left)
			.Columns.Add("Remark1", 0, HorizontalAlignment.Left)
			.Columns.Add("Remark2", 0, HorizontalAlignment.Left)
			.Columns.Add("Remark3", 0, HorizontalAlignment.Left)
			.Columns.Add("", 180, HorizontalAlignment.Left)
			.Columns.Add("点数", 0, HorizontalAlignment.Left)
			.Columns.Add("", 180, HorizontalAlignment.Left)
			.Columns.Add("点数", 0, HorizontalAlignment.Left)
			.Columns.Add("memo", 0, HorizontalAlignment.Left)
			.Columns.Add("memo", 0, HorizontalAlignment.Left)
		End With
	End Sub
	''' <summary>
	''' Same column setup as InisetLV3, applied to ListView1. Like the others, it should run once
	''' per control.
	''' </summary>
	Public Sub InisetLV1()

		With ListView1
			'1行選択、グリッドライン付き
			.FullRowSelect = True
			.GridLines = True
			'複数行選択の不可
			.MultiSelect = False

			'行の表示形式：レポート形式
			.View = View.Details
			'列の設定
			.Columns.Add("Code", 0, HorizontalAlignment.Left)
			.Columns.Add("Ctg", 0, HorizontalAlignment.Left)
			.Columns.Add("条件ﾃﾞｰﾀ", 0, HorizontalAlignment.Left)
			.Columns.Add("ﾁｪｯｸ項目", 300, HorizontalAlignment.Left)
			.Columns.Add("Remark1", 0, HorizontalAlignment.Left)
			.Columns.Add("Remark2", 0, HorizontalAlignment.Left)
			.Columns.Add("Remark3", 0, HorizontalAlignment.Left)
			.Columns.Add("", 180, HorizontalAlignment.Left)
			.Columns.Add("点数", 0, HorizontalAlignment.Left)
			.Columns.Add("", 180, HorizontalAlignment.Left)
			.Columns.Add("点数", 0, HorizontalAlignment.Left)
			.Columns.Add("memo", 0, HorizontalAlignment.Left)
			.Columns.Add("memo", 0, HorizontalAlignment.Left)
		End With
	End Sub
	''' <summary>
	''' Shows the ListView1 panel and hides the ListView2 and ListView3 panels. It also resets the
	''' group boxes and list boxes to hidden.
	''' </summary>
	Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click

		Button6.Visible = True
		' Button12 is made visible only when gstrLicenseMode is "01". In any other mode it keeps
		' whatever visibility it had before.
		If gstrLicenseMode = "01" Then
			Button12.Visible = True
		End If
		ListView1.Visible = True

		Button7.Visible = False
		Button13.Visible = False
		ListView2.Visible = False

		Button8.Visible = False
		Button14.Visible = False
		ListView3.Visible = False

		' All three group boxes are hidden and moved back to the same point (97, 99), so whichever
		' one is shown next opens in that position.
		GroupBox1.Visible = False
		GroupBox10.Visible = False
		GroupBox18.Visible = False

		GroupBox1.Left = 97
		GroupBox1.Top = 99
		GroupBox10.Left = 97
		GroupBox10.Top = 99
		GroupBox18.Left = 97
		GroupBox18.Top = 99

		' The drop-down list boxes are hidden too, so none stays open over the newly shown panel.
		ListBox1.Visible = False
		ListBox2.Visible = False
		ListBox3.Visible = False

	End Sub
	''' <summary>
	''' This is the ListView2 version of Button3: it shows Button7 and ListView2 and hides the
	''' ListView1 and ListView3 panels.
	''' </summary>
	Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click

		Button6.Visible = False
		' Button12 is hidden here whatever the licence mode, because its panel is being replaced.
		Button12.Visible = False
		ListView1.Visible = False

		Button7.Visible = True
		' Button13 follows the same licence rule as Button12 in Button3: it is shown only when
		' gstrLicenseMode is "01".
		If gstrLicenseMode = "01" Then
			Button13.Visible = True
		End If
		ListView2.Visible = True

		Button8.Visible = False
		Button14.Visible = False
		ListView3.Visible = False

		GroupBox1.Visible = False
		GroupBox10.Visible = False
		GroupBox18.Visible = False

		' The same reset to (97, 99) as in Button3, so either tab switch leaves the group boxes in
		' the same place.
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
End Class
