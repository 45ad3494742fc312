<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelВсього = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ListViewНабираютьГолоси = New System.Windows.Forms.ListView()
        Me.Назва = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Опис = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ListViewЛідери = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BackgroundWorkerНабираютьГолоси = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerЛідери = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerЗавантажитиВсе = New System.ComponentModel.BackgroundWorker()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackgroundWorker1
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelВсього, Me.ToolStripProgressBar1, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 454)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 10, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1084, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabelВсього
        '
        Me.ToolStripStatusLabelВсього.Name = "ToolStripStatusLabelВсього"
        Me.ToolStripStatusLabelВсього.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.MarqueeAnimationSpeed = 30
        Me.ToolStripProgressBar1.Maximum = 1
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(75, 16)
        Me.ToolStripProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ToolStripProgressBar1.Visible = False
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(896, 17)
        Me.ToolStripStatusLabel3.Spring = True
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel1.IsLink = True
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(69, 17)
        Me.ToolStripStatusLabel1.Text = "JalmeZo.TOP"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1084, 454)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ListViewНабираютьГолоси)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1076, 428)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Набирають голоси"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ListViewНабираютьГолоси
        '
        Me.ListViewНабираютьГолоси.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Назва, Me.Опис})
        Me.ListViewНабираютьГолоси.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewНабираютьГолоси.FullRowSelect = True
        Me.ListViewНабираютьГолоси.GridLines = True
        Me.ListViewНабираютьГолоси.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewНабираютьГолоси.Location = New System.Drawing.Point(0, 0)
        Me.ListViewНабираютьГолоси.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ListViewНабираютьГолоси.MultiSelect = False
        Me.ListViewНабираютьГолоси.Name = "ListViewНабираютьГолоси"
        Me.ListViewНабираютьГолоси.ShowItemToolTips = True
        Me.ListViewНабираютьГолоси.Size = New System.Drawing.Size(1076, 428)
        Me.ListViewНабираютьГолоси.TabIndex = 0
        Me.ListViewНабираютьГолоси.UseCompatibleStateImageBehavior = False
        Me.ListViewНабираютьГолоси.View = System.Windows.Forms.View.Details
        '
        'Назва
        '
        Me.Назва.Text = "Назва"
        Me.Назва.Width = 400
        '
        'Опис
        '
        Me.Опис.Text = "Опис"
        Me.Опис.Width = 600
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ListViewЛідери)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(804, 409)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Лідери"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ListViewЛідери
        '
        Me.ListViewЛідери.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListViewЛідери.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewЛідери.FullRowSelect = True
        Me.ListViewЛідери.GridLines = True
        Me.ListViewЛідери.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewЛідери.Location = New System.Drawing.Point(0, 0)
        Me.ListViewЛідери.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ListViewЛідери.MultiSelect = False
        Me.ListViewЛідери.Name = "ListViewЛідери"
        Me.ListViewЛідери.ShowItemToolTips = True
        Me.ListViewЛідери.Size = New System.Drawing.Size(804, 409)
        Me.ListViewЛідери.TabIndex = 0
        Me.ListViewЛідери.UseCompatibleStateImageBehavior = False
        Me.ListViewЛідери.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Назва"
        Me.ColumnHeader1.Width = 400
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Опис"
        Me.ColumnHeader2.Width = 600
        '
        'BackgroundWorkerНабираютьГолоси
        '
        '
        'BackgroundWorkerЛідери
        '
        '
        'BackgroundWorkerЗавантажитиВсе
        '
        '
        'Form1
        '
        Me.AccessibleName = "Головне вікно Jalmezo"
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 476)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Jalmezo"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabelВсього As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents BackgroundWorkerНабираютьГолоси As System.ComponentModel.BackgroundWorker
    Friend WithEvents ListViewНабираютьГолоси As System.Windows.Forms.ListView
    Friend WithEvents Назва As System.Windows.Forms.ColumnHeader
    Friend WithEvents Опис As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListViewЛідери As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BackgroundWorkerЛідери As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorkerЗавантажитиВсе As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar

End Class
