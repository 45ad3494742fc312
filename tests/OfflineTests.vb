''' <summary>Run while nothing answers for sitecatalog.example (test.sh runs them before the server starts).</summary>
<Trait("Catalog", "offline")>
Public Class OfflineTests
    <Fact>
    Sub No_connection_says_so_and_loads_nothing()
        Dim window = Program.Main()
        Assert.Equal("Немає зв'язку з https://sitecatalog.example/", CloseMessageBox())
        Threading.Thread.Sleep(1000)
        Assert.Equal(2, OnUi(Function() Find(Of TabControl)(window, "TabControl1").TabCount))
        Assert.Equal(0, OnUi(Function() Find(Of ListView)(window, "ListViewНабираютьГолоси").Items.Count))
        Assert.Equal("", OnUi(Function() StatusText(window, "ToolStripStatusLabelВсього")))
    End Sub
End Class
