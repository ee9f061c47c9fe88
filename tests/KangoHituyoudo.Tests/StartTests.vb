''' <summary>
''' Opens Form1 on fresh databases seeded with three wards and checks what its Load fills in: 8, 7
''' and 7 items in the three item lists, and only wards 01 and 02 in the ward combo box, since ward
''' 09 with order 99 is left out. It also checks that, without a licence, the caption starts with
''' the trial-version title.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Form1LoadsItemsAndWardsFromTheDatabases()
        Dim f = OpenForm1(Sub()
                              AddWard("01", "東病棟", 1)
                              AddWard("02", "西病棟", 2)
                              AddWard("09", "閉鎖病棟", 99)
                          End Sub)
        Assert.Equal(8, f.ListView1.Items.Count)
        Assert.Equal(7, f.ListView2.Items.Count)
        Assert.Equal(7, f.ListView3.Items.Count)
        Assert.Equal("創傷処置", Cell(f.ListView1, 0, 3))
        Assert.Equal(New String() {"[01]東病棟", "[02]西病棟"}, f.ComboBox1.Items.Cast(Of String)().ToArray())
        Assert.StartsWith("看護必要度管理  Daltaro Inc　試用版", f.Text)
        f.Close()
    End Sub

End Class
