''' <summary>
''' Builds a site catalogue window whose tabs and lists come from remote JSON fetched on
''' BackgroundWorker threads. Each worker's DoWork only returns raw text, and its RunWorkerCompleted
''' handler parses it and fills controls on the UI thread. Category loading creates one tab and
''' ListView per category slug and stores them in listviews. Only after that does it start the two
''' fixed-list workers and the paging site loader, which needs every slug's list to exist. Every
''' list shares the same click and key handlers, which read the MyJSON.Site_class stored in each
''' item's Tag to open Form2, open the browser or copy the URL.
''' </summary>
Public Class Form1

    Public Sub New()
        ' The font is assigned before InitializeComponent, so controls created there that don't
        ' set their own Font inherit the system icon-title font.
        Me.Font = System.Drawing.SystemFonts.IconTitleFont
        InitializeComponent()
        ' The form reapplies that font when Windows reports a change to user preferences.
        AddHandler Microsoft.Win32.SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged_Event_handler
    End Sub

    Private Sub UserPreferenceChanged_Event_handler(sender As Object, e As Microsoft.Win32.UserPreferenceChangedEventArgs)
        ' Only Window-category preference changes refresh the font; all other categories are
        ' ignored.
        If e.Category = Microsoft.Win32.UserPreferenceCategory.Window Then
            Me.Font = System.Drawing.SystemFonts.IconTitleFont
        End If
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackgroundWorker1.RunWorkerAsync()  ' Запустили завантаження назв категорій в потдний потік
        '
        AddHandler ListViewНабираютьГолоси.MouseDoubleClick, AddressOf ListView_MouseDoubleClick
        AddHandler ListViewНабираютьГолоси.MouseClick, AddressOf ListView_MouseClick
        AddHandler ListViewНабираютьГолоси.KeyUp, AddressOf ListView_KeyUp
        AddHandler ListViewЛідери.MouseDoubleClick, AddressOf ListView_MouseDoubleClick
        AddHandler ListViewЛідери.MouseClick, AddressOf ListView_MouseClick
        AddHandler ListViewЛідери.KeyUp, AddressOf ListView_KeyUp
    End Sub

    '/////////////////////////////// ВКЛАДКА КАТЕГОРІЇ ///////////////////////////////////
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on the worker thread and only returns text, because controls may be touched only in
        ' the completed handler.
        e.Result = API.Категорії()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim serialized_text As String = e.Result
        ' An empty result, an unparsed result or zero categories ends here, so no tabs are built
        ' and none of the other three workers is ever started.
        If String.IsNullOrEmpty(serialized_text) Then Return
        '
        Dim json_des As New System.Runtime.Serialization.Json.DataContractJsonSerializer(GetType(MyJSON.Categories.Category_data))
        Dim categories As MyJSON.Categories.Category_data = Glb.ReadJson(json_des, serialized_text)
        If IsNothing(categories) Then Return
        If categories.data.Count <= 0 Then Return

        For i = 0 To categories.data.Count - 1
            ' Створюємо вкладки для кожної категорії
            Dim captiontext As String = categories.data(i).name & " (" & CStr(categories.data(i).count) & ")"
            Dim tabitem As New TabPage(captiontext)
            tabitem.Tag = categories.data(i).slug

            ' Створюємо списки в кожній вкладці
            ' The category slug is the key for this list; a duplicate slug in the response makes
            ' Add throw.
            listviews.Add(categories.data(i).slug, New ListView)
            ' The lookup by slug returns the ListView just added, so each new list gets all three
            ' shared handlers.
            AddHandler listviews(categories.data(i).slug).MouseDoubleClick, AddressOf ListView_MouseDoubleClick
            AddHandler listviews(categories.data(i).slug).MouseClick, AddressOf ListView_MouseClick
            AddHandler listviews(categories.data(i).slug).KeyUp, AddressOf ListView_KeyUp
            With listviews(categories.data(i).slug)
                .Parent = tabitem
                .ShowItemToolTips = True
                .FullRowSelect = True
                .MultiSelect = False
                .Dock = DockStyle.Fill
                .View = View.Details
                .HeaderStyle = ColumnHeaderStyle.Nonclickable
                .GridLines = True
                .Columns.Add("Назва", 400)
                .Columns.Add("Опис", 600)
                ' The tab and its list both keep the slug in Tag.
                .Tag = categories.data(i).slug ' присвоюємо той текст, за яким в інтернеті шукається інф-я про категорію зазначену в списку
            End With

            With TabControl1
                .SuspendLayout()
                .TabPages.Add(tabitem)
                .ResumeLayout()
            End With
        Next
        ' These starts come after the loop so every category list exists before site pages arrive
        ' and are routed by category slug.
        BackgroundWorkerНабираютьГолоси.RunWorkerAsync()
        BackgroundWorkerЛідери.RunWorkerAsync()
        ToolStripProgressBar1.Visible = True
        ' No argument is passed, so the first page is requested with "sites".
        BackgroundWorkerЗавантажитиВсе.RunWorkerAsync()
    End Sub
    ' *********************** ВКЛАДКИ ТРЕНІНГ І ТОП **************************
    Private Sub BackgroundWorkerНабираютьГолоси_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerНабираютьГолоси.DoWork
        e.Result = API.Набирають_голоси()
    End Sub

    Private Sub BackgroundWorkerНабираютьГолоси_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerНабираютьГолоси.RunWorkerCompleted
        Dim serialized_text As String = e.Result
        If String.IsNullOrEmpty(serialized_text) Then Return
        '
        Dim json_des As New System.Runtime.Serialization.Json.DataContractJsonSerializer(GetType(MyJSON.Trending.Trending_data))
        Dim trending As MyJSON.Trending.Trending_data = Glb.ReadJson(json_des, serialized_text)
        If IsNothing(trending) Then Return
        ' An empty or unparsed response leaves the list empty without any message.
        If trending.data.Count <= 0 Then Return

        Заповнити_перелік(ListViewНабираютьГолоси, trending.data)
    End Sub

    Private Sub BackgroundWorkerЛідери_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerЛідери.DoWork
        e.Result = API.Лідери()
    End Sub

    Private Sub BackgroundWorkerЛідери_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerЛідери.RunWorkerCompleted
        Dim serialized_text As String = e.Result
        If String.IsNullOrEmpty(serialized_text) Then Return
        '
        Dim json_des As New System.Runtime.Serialization.Json.DataContractJsonSerializer(GetType(MyJSON.Top.Top_data))
        Dim leaders As MyJSON.Top.Top_data = Glb.ReadJson(json_des, serialized_text)
        If IsNothing(leaders) Then Return
        If leaders.data.Count <= 0 Then Return
        '
        Заповнити_перелік(ListViewЛідери, leaders.data)
    End Sub

    ''' <summary>
    ''' Each entry shows its name in the first column and its tagline in the second column and in
    ''' the tooltip. The Site_class itself goes into Tag for the click and key handlers. Every item
    ''' gets its own BeginUpdate/EndUpdate pair.
    ''' </summary>
    Private Sub Заповнити_перелік(ByRef l As ListView, ByRef перелік As List(Of MyJSON.Site_class))
        For i = 0 To перелік.Count - 1
            Dim lvi As New ListViewItem(перелік(i).name)
            With lvi
                .ToolTipText = перелік(i).tagline
                .SubItems.Add(перелік(i).tagline)
                .Tag = перелік(i)
            End With
            '
            With l
                .BeginUpdate()
                .SuspendLayout()
                .Items.Add(lvi)
                .ResumeLayout()
                .EndUpdate()
            End With
        Next
    End Sub

    Private Sub Відкрити_вікно_з_описом(tag As Object)
        ' The Tag is converted back to Site_class; all items built in this form store one there.
        Dim site As MyJSON.Site_class = tag
        Dim Form2_ As New Form2(site)
        Form2_.Show()
    End Sub

    Private Sub ListView_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim lv As ListView = sender
        ' With no selection, double-click does nothing.
        If lv.SelectedItems.Count <= 0 Then Return
        Відкрити_вікно_з_описом(lv.SelectedItems(0).Tag)
    End Sub

    Private Sub ListView_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim lv As ListView = sender
        If lv.SelectedItems.Count <= 0 Then Return
        ' The right and middle button checks are independent; both act on the first selected
        ' item's url.
        If e.Button = Windows.Forms.MouseButtons.Right Then Glb.OpenInBrowser(CType(lv.SelectedItems(0).Tag, MyJSON.Site_class).url)
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            Clipboard.SetText(CType(lv.SelectedItems(0).Tag, MyJSON.Site_class).url, TextDataFormat.UnicodeText)
            ' The sound is the only sign that the copy happened.
            System.Media.SystemSounds.Asterisk.Play()
        End If
    End Sub

    Private Sub ListView_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Dim lv As ListView = sender
        If lv.SelectedItems.Count <= 0 Then Return
        'https://msdn.microsoft.com/ru-ru/library/aa243025(v=vs.60).aspx
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then Glb.OpenInBrowser(CType(lv.SelectedItems(0).Tag, MyJSON.Site_class).url)
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.None Then Відкрити_вікно_з_описом(lv.SelectedItems(0).Tag)
        ' Ctrl+C and Ctrl+Insert both copy the url, as the middle click does.
        If (e.KeyCode = Keys.C Or e.KeyCode = Keys.Insert) AndAlso e.Modifiers = Keys.Control Then
            Clipboard.SetText(CType(lv.SelectedItems(0).Tag, MyJSON.Site_class).url, TextDataFormat.UnicodeText)
            System.Media.SystemSounds.Asterisk.Play()
        End If
    End Sub

    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.Click
        Glb.OpenInBrowser("https://jalmezo.example/")
    End Sub

    '******************* завантажуємо всі сайти ********************
    Private Sub BackgroundWorkerЗавантажитиВсе_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerЗавантажитиВсе.DoWork
        ' The first run has no argument and starts from "sites". Each later run gets the previous
        ' page's next link.
        If IsNothing(e.Argument) Then
            e.Result = API.Сайти("sites")
        Else
            e.Result = API.Сайти(CStr(e.Argument))
        End If
    End Sub

    Private Sub BackgroundWorkerЗавантажитиВсе_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerЗавантажитиВсе.RunWorkerCompleted
        Dim serialized_text As String = e.Result
        ' An empty or unparsed page stops paging here and leaves the progress bar visible. Only a
        ' page with zero items hides it.
        If String.IsNullOrEmpty(serialized_text) Then Return
        '
        Dim json_des As New System.Runtime.Serialization.Json.DataContractJsonSerializer(GetType(MyJSON.Sites_class))
        Dim page As MyJSON.Sites_class = Glb.ReadJson(json_des, serialized_text)
        If IsNothing(page) Then Return
        If page.data.Count <= 0 Then
            ToolStripProgressBar1.Visible = False
            Return
        End If
        ' The total is written only once, from the first page, because after that the label is no
        ' longer empty.
        If ToolStripStatusLabelВсього.Text = String.Empty Then
            ToolStripStatusLabelВсього.Text = "Всього " & page.meta.total
        End If
        For i = 0 To page.data.Count - 1
            Dim lvi As New ListViewItem(page.data(i).name)
            With lvi
                .ToolTipText = page.data(i).tagline
                .SubItems.Add(page.data(i).tagline)
                .Tag = page.data(i)
            End With
            ' Each site is routed to the list whose key equals its category. A category missing
            ' from the loaded slugs has no entry, and the Dictionary indexer throws
            ' KeyNotFoundException.
            With listviews(page.data(i).category)
                .BeginUpdate()
                .SuspendLayout()
                .Items.Add(lvi)
                .ResumeLayout()
                .EndUpdate()
            End With
        Next
        ' Paging ends when next is Nothing or empty, and the progress bar is hidden.
        If String.IsNullOrEmpty(page.links.next) Then
            ToolStripProgressBar1.Visible = False
            Return
        End If

        ' The worker is no longer busy inside its own RunWorkerCompleted handler, so it can be
        ' restarted here with the next page link. The pages load one after another.
        BackgroundWorkerЗавантажитиВсе.RunWorkerAsync(page.links.next)
    End Sub

    Private Sub Form1_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Shown when the user asks for help on the form, for example with F1. It lists the mouse
        ' and key shortcuts the list handlers support.
        MsgBox("∙ Права клавіша мишки — відвідати виділений сайт." & vbCrLf & _
               "∙ Середня клавіша мишки — копіювати адресу виділеного сайту." & vbCrLf & _
               "∙ Ctrl + C або Ctrl + Insert — копіювати адресу виділеного сайту." & vbCrLf & vbCrLf & _
               "support@catalog.example", _
               MsgBoxStyle.Information)
    End Sub
    '
    Dim listviews As New Dictionary(Of String, ListView)
End Class
