Imports Mono.Data.Sqlite
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens Form1 as the program does, on databases that GetSQLDB made in a fresh folder, and
''' reaches what the tests need of it.
''' </summary>
Friend Module TestKit

    ''' <summary>
    ''' Makes a fresh folder the current one, lets PathSet and GetSQLDB make its databases, runs
    ''' <paramref name="seed"/> on them, then shows Form1, whose Load runs as at start.
    ''' </summary>
    Function OpenForm1(Optional seed As Action = Nothing) As Form1
        Dim strDir = IO.Path.Combine(IO.Path.GetTempPath(), "kango-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        Environment.CurrentDirectory = strDir
        Dim f As New Form1
        f.PathSet()
        GetSQLDB()
        If seed IsNot Nothing Then seed()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Const TRANS = "KangodoTRANS.mdb"
    Public Const MASTER = "KangodoMASTER.mdb"

    ''' <summary>Runs SQL on a database of the current folder, "?" bound by position.</summary>
    Function Query(strDb As String, strSQL As String, ParamArray values() As Object) As DataTable
        Using cn As New SqliteConnection("Data Source=" & strDb)
            Using cm As New SqliteCommand(strSQL, cn)
                For Each v In values
                    cm.Parameters.Add(New SqliteParameter With {.Value = v})
                Next
                Dim dt As New DataTable
                Using da As New SqliteDataAdapter(cm)
                    da.Fill(dt)
                End Using
                Return dt
            End Using
        End Using
    End Function

    Sub AddWard(strCode As String, strName As String, intOrder As Integer)
        Query(MASTER, "INSERT INTO M_WARD (Ward_Code,Ward_NameK,DispOrder) VALUES (?,?,?)", strCode, strName, intOrder)
    End Sub

    Sub AddStay(strSatsuei As String, strKanja As String, strName As String, strNyu As String, strTaiin As String,
                strWard As String, Optional strRoom As String = "101", Optional strTentou As String = "")
        Query(TRANS, "INSERT INTO T_NSDATA01 (Satsuei_ID,Kanja_ID,Kanja_NameK,Kanja_NameA,Kanja_Birth,Kanja_Gend,NyuDate,TaiinDate," &
              "Hosp_WardCode,Hosp_Ward,ByouRoom,Tentou,Maint_Ymd) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?)",
              strSatsuei, strKanja, strName, strName & "カナ", "19500410", "男", strNyu, strTaiin, strWard, "病棟" & strWard, strRoom, strTentou, "20261201")
    End Sub

    ''' <summary>A day's record in T_NSDATA04, as Buttons 12 to 14 write it.</summary>
    Sub AddDay(strKanja As String, strYmd As String, strA As String, strB As String, strC As String,
               Optional strZain As String = "0", Optional strData01 As String = "", Optional strData04 As String = "")
        Query(TRANS, "INSERT INTO T_NSDATA04 (Kanja_ID,Kensa_Ymd,ATen,BTen,CTen,ZainFlg,KangoData01,KangoData04,InputNurse) VALUES (?,?,?,?,?,?,?,?,?)",
              strKanja, strYmd, strA, strB, strC, strZain, strData01, strData04, "看護師A")
    End Sub

    ''' <summary>Runs a handler of the form, as its control's event would.</summary>
    Sub Raise(target As Object, strHandler As String, Optional args As EventArgs = Nothing)
        target.GetType().GetMethod(strHandler, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic) _
            .Invoke(target, New Object() {target, If(args, EventArgs.Empty)})
        Application.DoEvents()
    End Sub

    ''' <summary>Runs <paramref name="action"/>, closes the message box it opens and returns its text.</summary>
    Function MessageOf(action As Action) As String
        Dim strText As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each frm As Form In Application.OpenForms
                    Dim field = frm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                    If field IsNot Nothing Then
                        strText = CStr(field.GetValue(frm))
                        frm.Close()
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        action()
        timer.Stop()
        Return strText
    End Function

    Function Cell(lv As ListView, intRow As Integer, intCol As Integer) As String
        Return lv.Items(intRow).SubItems(intCol).Text
    End Function

End Module
