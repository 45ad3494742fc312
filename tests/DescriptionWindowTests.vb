Imports System.Runtime.Serialization.Json
Imports WindowsApplication1

''' <summary>The description window (Form2), from the catalog stand-in's data (stubs/catalog.json).</summary>
Public Class DescriptionWindowTests
    ''' <summary>
    ''' Program.Main starts the application only on its first call and afterwards returns that same
    ''' window, so all these tests share one running program.
    ''' </summary>
    Private ReadOnly main As Form = Program.Main()

    ''' <summary>Title, address, tagline, the two status labels and the screenshot address.</summary>
    Private Function Shown(window As Form) As String()
        Return OnUi(Function() {window.Text, Find(Of LinkLabel)(window, "LinkLabelURL").Text, Find(Of Label)(window, "LabelTagLine").Text,
                                StatusText(window, "ToolStripStatusLabel1"), StatusText(window, "ToolStripStatusLabel2"),
                                Find(Of PictureBox)(window, "PictureBox1").ImageLocation})
    End Function

    <Fact>
    Sub Enter_opens_it_and_F2_copies_the_address()
        Dim leaders = WaitFor(Function() If(Find(Of ListView)(main, "ListViewЛідери").Items.Count = 7, Find(Of ListView)(main, "ListViewЛідери"), Nothing))
        ' Leaders come sorted by clicks, highest first, so item 0 is Unit Calc, with 150 clicks.
        Pick(leaders, 0)
        main.Invoke(New Action(Sub() Raise(leaders, "OnKeyUp", New KeyEventArgs(Keys.Enter))))
        Dim window As Form = WaitFor(Function() Application.OpenForms.OfType(Of Form2).FirstOrDefault())
        ' The window opens before its fetch answers; waiting for the views label keeps the
        ' comparison below from racing that fetch.
        WaitFor(Function() StatusText(window, "ToolStripStatusLabel1") <> "")
        Assert.Equal({"Unit Calc", "https://unitcalc.example/", "Перетворення одиниць", "Перегляди: 15", "Переходи: 150",
                      "https://sitecatalog.example/screenshots/unit-calc.png"}, Shown(window))

        ' Clearing first ensures the text read back came from F2 and not from an earlier test.
        Dim copied = OnUi(Function()
                              Clipboard.Clear()
                              Raise(window, "OnKeyUp", New KeyEventArgs(Keys.F2))
                              Return Clipboard.GetText()
                          End Function)
        Assert.Equal("https://unitcalc.example/", copied)
        window.Invoke(New Action(AddressOf window.Close))
    End Sub

    <Fact>
    Sub Unknown_site_or_an_error_page_shows_its_message_and_keeps_what_the_constructor_filled()
        Dim json = "{""slug"":""no-such-site"",""name"":""Nowhere"",""url"":""https://nowhere.example/"",""tagline"":""Нема""}"
        Dim site As MyJSON.Site_class = New DataContractJsonSerializer(GetType(MyJSON.Site_class)).ReadObject(New IO.MemoryStream(Text.Encoding.UTF8.GetBytes(json)))
        Dim window As Form = OnUi(Function()
                                      Dim opened As New Form2(site)
                                      opened.Show()
                                      Return opened
                                  End Function)
        Assert.Contains("(404) Not Found", CloseMessageBox())
        ' There is nothing new to wait for, so a fixed pause gives the window time to finish
        ' handling the failure before its fields are checked.
        Threading.Thread.Sleep(500)
        Assert.Equal({"Nowhere", "https://nowhere.example/", "Нема", "", "", Nothing}, Shown(window))

        ' A reply that is not JSON, such as an error page, comes to the window's fetch as its result.
        Reply(window, "BackgroundWorker1", "<html><body>502 Bad Gateway</body></html>")
        Assert.NotEmpty(CloseMessageBox())
        Assert.Equal({"Nowhere", "https://nowhere.example/", "Нема", "", "", Nothing}, Shown(window))
        window.Invoke(New Action(AddressOf window.Close))
    End Sub
End Class
