''' <summary>
''' Shows the shared text gstrMsgContents at the shared position gintMsgLocation with Label1
''' centred, and closes on a click on the form or label or when the form loses focus.
''' </summary>
Public Class FrmMsg

    Private Sub FrmMsg_Click(sender As Object, e As EventArgs) Handles MyBase.Click
        Call Me.Close()
    End Sub

    Private Sub FrmMsg_Load(sender As Object, e As EventArgs) _
    Handles MyBase.Load

        Dim intParam(4) As Integer

        Me.Top = gintMsgLocation(1)
        Me.Left = gintMsgLocation(2)
        Label1.Text = gstrMsgContents
        intParam(1) = Me.Width
        intParam(2) = Me.Height
        intParam(3) = Label1.Width
        intParam(4) = Label1.Height
        If intParam(1) > intParam(3) Then
            Label1.Left = (intParam(1) - intParam(3)) / 2
        Else
            Label1.Left = 1
        End If
        ' Vertical centring uses the height minus 60; for example, height 200 and label 40 give a
        ' top of (140 - 40) / 2 = 50.
        If intParam(2) - 60 > intParam(4) Then
            Label1.Top = ((intParam(2) - 60) - intParam(4)) / 2
        Else
            Label1.Top = 1
        End If
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        Call Me.Close()
    End Sub

    Private Sub FrmMsg_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
        Call Me.Close()
    End Sub
End Class
