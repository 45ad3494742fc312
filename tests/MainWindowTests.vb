Imports WindowsApplication1

''' <summary>The main window's jobs, from the catalog stand-in's data (stubs/catalog.json).</summary>
Public Class MainWindowTests
    ''' <summary>
    ''' This is the same shared window as in the other test classes, because Program.Main starts the
    ''' program only once.
    ''' </summary>
    Private ReadOnly window As Form = Program.Main()

    Private Function List(name As String) As ListView
        Return Find(Of ListView)(window, name)
    End Function

    Private Function Names(list As ListView) As String()
        ' Gives each item as its text and first subitem, which the expected strings show to be the
        ' site's name and tagline.
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " — " & i.SubItems(1).Text).ToArray()
    End Function

    ''' <summary>The tabs that the categories add after the two fixed ones.</summary>
    Private Function CategoryTabs() As TabPage()
        ' The first two tabs are the fixed trending and leaders tabs, and the category tabs follow
        ' them.
        Return Find(Of TabControl)(window, "TabControl1").TabPages.Cast(Of TabPage).Skip(2).ToArray()
    End Function

    ''' <summary>The lists of the category tabs, once every page of sites is in.</summary>
    Private Function CategoryLists() As ListView()
        Return WaitFor(Function()
                           Dim lists = CategoryTabs().Select(Function(t) CType(t.Controls(0), ListView)).ToArray()
                           Return If(lists.Sum(Function(l) l.Items.Count) = 7, lists, Nothing)
                       End Function)
    End Function

    <Fact>
    Sub Opens_with_the_two_fixed_tabs()
        Dim captions = OnUi(Function() Find(Of TabControl)(window, "TabControl1").TabPages.Cast(Of TabPage).Select(Function(t) t.Text).Take(2).ToArray())
        Assert.Equal({"Набирають голоси", "Лідери"}, captions)
        Assert.Equal("Jalmezo", OnUi(Function() window.Text))
    End Sub

    <Fact>
    Sub Categories_give_one_tab_each_with_its_count()
        Dim tabs = WaitFor(Function()
                               Dim pages = CategoryTabs()
                               Return If(pages.Length = 3, pages.Select(Function(t) t.Text & " " & t.Tag & " " & t.Controls(0).Tag).ToArray(), Nothing)
                           End Function)
        Assert.Equal({"Новини (2) news news", "Ігри (3) games games", "Інструменти (2) tools tools"}, tabs)
    End Sub

    <Fact>
    Sub Trending_and_leaders_fill_their_lists()
        ' Trending is sorted by views and leaders by clicks, both highest first, so the first and
        ' last items pin the order.
        Dim trending = WaitFor(Function() If(List("ListViewНабираютьГолоси").Items.Count = 7, Names(List("ListViewНабираютьГолоси")), Nothing))
        Dim leaders = WaitFor(Function() If(List("ListViewЛідери").Items.Count = 7, Names(List("ListViewЛідери")), Nothing))
        Assert.Equal("Chess Room — Шахи онлайн", trending(0))
        Assert.Equal("Unit Calc — Перетворення одиниць", leaders(0))
        Assert.Equal("Paste Box — Обмін текстом", leaders(6))
        Assert.Equal("Шахи онлайн", OnUi(Function() List("ListViewНабираютьГолоси").Items(0).ToolTipText))
    End Sub

    <Fact>
    Sub All_pages_of_sites_go_to_their_categories()
        Dim lists = CategoryLists()
        Assert.Equal({"Daily Post — Новини щодня", "City Wire — Міські події"}, OnUi(Function() Names(lists(0))))
        Assert.Equal({"Chess Room — Шахи онлайн", "Pixel Quest — Пригоди в пікселях", "Word Duel — Гра в слова"}, OnUi(Function() Names(lists(1))))
        Assert.Equal({"Unit Calc — Перетворення одиниць", "Paste Box — Обмін текстом"}, OnUi(Function() Names(lists(2))))
        Assert.Equal("Всього 7", OnUi(Function() StatusText(window, "ToolStripStatusLabelВсього")))
        ' The progress bar hides once loading ends; WaitFor then returns True, or throws after 30
        ' s.
        Assert.True(WaitFor(Function() Not CType(Find(Of StatusStrip)(window, "StatusStrip1").Items("ToolStripProgressBar1"), ToolStripProgressBar).Visible))
    End Sub

    <Fact>
    Sub A_reply_that_is_not_JSON_shows_its_message_and_changes_no_list()
        ' Everything must have loaded first, so that the counts checked afterwards cannot be
        ' mistaken for a load still in progress.
        Dim lists = CategoryLists()
        WaitFor(Function() List("ListViewНабираютьГолоси").Items.Count = 7 AndAlso List("ListViewЛідери").Items.Count = 7)
        For Each fetch In {"BackgroundWorker1", "BackgroundWorkerНабираютьГолоси", "BackgroundWorkerЛідери", "BackgroundWorkerЗавантажитиВсе"}
            ' Each fake completion hands that worker an error page as its result. Closing its
            ' message box before the next reply keeps CloseMessageBox from picking up an older
            ' box.
            Reply(window, fetch, "<html><body>502 Bad Gateway</body></html>")
            Assert.NotEmpty(CloseMessageBox())
        Next
        Assert.Equal({3, 7, 7, 7}, OnUi(Function() {CategoryTabs().Length, List("ListViewНабираютьГолоси").Items.Count,
                                                    List("ListViewЛідери").Items.Count, lists.Sum(Function(l) l.Items.Count)}))
    End Sub

    <Fact>
    Sub Ctrl_C_copies_the_selected_site_address()
        ' Index 1 is the games tab, and item 2 there is Word Duel.
        Dim games = CategoryLists()(1)
        Pick(games, 2)
        Dim copied = OnUi(Function()
                              Clipboard.Clear()
                              Raise(games, "OnKeyUp", New KeyEventArgs(Keys.Control Or Keys.C))
                              Return Clipboard.GetText()
                          End Function)
        Assert.Equal("https://wordduel.example/", copied)
    End Sub

    <Fact>
    Sub F1_shows_the_help()
        ' BeginInvoke is used rather than Invoke because the help message box is modal: Invoke
        ' would not return until the box closed, so the test thread could never reach the code
        ' that closes it.
        window.BeginInvoke(New Action(Sub() Raise(window, "OnHelpRequested", New HelpEventArgs(Drawing.Point.Empty))))
        Dim help = CloseMessageBox()
        Assert.StartsWith("∙ Права клавіша мишки — відвідати виділений сайт.", help)
        Assert.Contains("∙ Ctrl + C або Ctrl + Insert — копіювати адресу виділеного сайту.", help)
    End Sub
End Class
