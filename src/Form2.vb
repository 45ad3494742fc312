' Shows one site passed in by the caller, lets the user open its url or link in the browser or
' copy its url, and loads fresh figures for it in the background. The constructor fills the title,
' link label and tagline from the object, then starts the worker, which asks API.Опис for the
' site's slug. The completion handler reads the JSON reply and writes views, clicks and screenshot
' back into the same object, so the caller's reference sees the new values. The form font follows
' the system icon-title font while the form is open.
Imports System.Runtime.Serialization.Json
Imports Microsoft.Win32
Imports System.Media

Public Class Form2
    Private site_obj As MyJSON.Site_class

    Public Sub New(ByRef site_obj As MyJSON.Site_class)
        Me.Font = System.Drawing.SystemFonts.IconTitleFont
        InitializeComponent()
        ' SystemEvents is static, so this subscription keeps the form reachable until it is
        ' removed in Form2_FormClosed.
        AddHandler SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged_Event_handler
        With Me
            .site_obj = site_obj
            .Text = site_obj.name
            .LinkLabelURL.Text = site_obj.url
            .LabelTagLine.Text = site_obj.tagline
        End With
        ' Started last because DoWork reads site_obj.slug, which is assigned just above.
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub UserPreferenceChanged_Event_handler(sender As Object, e As Microsoft.Win32.UserPreferenceChangedEventArgs)
        If e.Category = UserPreferenceCategory.Window Then
            Me.Font = System.Drawing.SystemFonts.IconTitleFont
        End If
    End Sub

    Private Sub Form2_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged_Event_handler
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        OpenInBrowser(site_obj.url)
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' The asterisk sound is the only confirmation that the copy happened.
        Clipboard.SetText(site_obj.url, TextDataFormat.UnicodeText)
        SystemSounds.Asterisk.Play()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        OpenInBrowser(site_obj.link)
    End Sub

    Private Sub Form2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' F1, F2 and F3 repeat Button1, Button2 and Button3, and only when no modifier key is
        ' held.
        If e.KeyCode = Keys.F1 AndAlso e.Modifiers = Keys.None Then
            e.Handled = True
            OpenInBrowser(site_obj.url)
        End If
        If e.KeyCode = Keys.F2 AndAlso e.Modifiers = Keys.None Then
            e.Handled = True
            Clipboard.SetText(site_obj.url, TextDataFormat.UnicodeText)
            SystemSounds.Asterisk.Play()
        End If
        If e.KeyCode = Keys.F3 AndAlso e.Modifiers = Keys.None Then
            e.Handled = True
            OpenInBrowser(site_obj.link)
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on a worker thread, so it only fetches the reply and leaves all control updates to
        ' RunWorkerCompleted.
        e.Result = API.Опис(site_obj.slug)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim json As String = e.Result
        ' With no reply, the form keeps the values set in the constructor.
        If String.IsNullOrEmpty(json) Then
            Return
        End If
        Dim json_des As New DataContractJsonSerializer(GetType(MyJSON.Site_data))
        ' ReadJson has already shown the error when it gives Nothing.
        Dim item As MyJSON.Site_data = ReadJson(json_des, json)
        If IsNothing(item) Then
            Return
        End If
        With Me
            .site_obj.views = item.data.views
            .site_obj.clicks = item.data.clicks
            ' A missing screenshot is stored as String.Empty rather than Nothing.
            .site_obj.screenshot = IIf(String.IsNullOrEmpty(item.data.screenshot), String.Empty, item.data.screenshot)
            .PictureBox1.ImageLocation = site_obj.screenshot
            .ToolStripStatusLabel1.Text = "Перегляди: " & CStr(site_obj.views)
            .ToolStripStatusLabel2.Text = "Переходи: " & CStr(site_obj.clicks)
        End With
    End Sub
End Class
