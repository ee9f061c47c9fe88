Imports System.Data.OleDb

Module Module1

    Public gstrLicenseMode As String            'ライセンス区分  01:登録済
    Public gstrMacAddress As String             'MACアドレス
    Public gstrConnKangodoTRANS As String       '接続文字列  KangodoTRANS.mdb
    Public gstrConnKangodoMASTER As String      '接続文字列  KangodoMASTER.mdb
    ''' <summary>
    ''' With an upper bound of 2 the array has slots 0 to 2, so the 1 (Top) and 2 (Left) named
    ''' beside it index it directly.
    ''' </summary>
    Public gintMsgLocation(2) As Integer        'FrmMsgの位置  1:Top 2:Left
    Public gstrMsgContents As String            'FrmMsgの表示内容
    ''' <summary>
    ''' The first index picks the code (1) or the name (2), and the second runs from 0 to 30, so up
    ''' to 31 ward entries fit.
    ''' </summary>
    Public gstrByoCodeName(2, 30) As String     '病棟  1:コード 2:名称

    ''' <summary>
    ''' Strings.Left returns the whole string when pintLength exceeds its length, an empty string
    ''' for Nothing, and throws for a negative length; GetRightString behaves the same way from the
    ''' right end.
    ''' </summary>
    Public Function GetLeftString(ByVal pstrData As String, ByVal pintLength As Integer) As String
        Return Strings.Left(pstrData, pintLength)
    End Function

    Public Function GetRightString(ByVal pstrData As String, ByVal pintLength As Integer) As String
        Return Strings.Right(pstrData, pintLength)
    End Function

    '----------------------------------------------
    '   テーブル作成（KangodoTRANS.sql / KangodoMASTER.sql）
    '----------------------------------------------
    Public Sub GetSQLDB()
        ' Both connection strings must be set before this call, and each script runs only against
        ' its own database.
        RunSqlFile("KangodoTRANS.sql", gstrConnKangodoTRANS)
        RunSqlFile("KangodoMASTER.sql", gstrConnKangodoMASTER)
    End Sub

    Private Sub RunSqlFile(ByVal pstrFileName As String, ByVal pstrConn As String)
        Dim strSQL() As String
        ' Statements are separated by splitting on every semicolon, so a script must not hold a
        ' semicolon inside a literal.
        strSQL = Split(System.IO.File.ReadAllText(My.Application.Info.DirectoryPath & "\" & pstrFileName), ";")
        Using cn As New OleDbConnection
            Using cm As New OleDbCommand
                cn.ConnectionString = pstrConn
                cm.Connection = cn
                cn.Open()
                For Each strOne As String In strSQL
                    ' The piece after the last semicolon, and any other blank piece, is skipped
                    ' rather than sent as an empty command.
                    If strOne.Trim() = "" Then Continue For
                    cm.CommandText = strOne
                    Try
                        ' A failing statement is ignored and the loop goes on, so running the
                        ' scripts again on an existing database does not stop at the first error.
                        cm.ExecuteNonQuery()
                    Catch ex As Exception
                        '既に有るテーブル・行は作成しない
                    End Try
                Next
                cn.Close()
            End Using
        End Using
    End Sub

End Module
