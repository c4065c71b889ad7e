<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Agenda
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Agenda))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButHinzufügenKontakt = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuTermin_Kat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NeueKategorieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UmbenennenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList_Terminliste = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox_Terminliste = New System.Windows.Forms.GroupBox()
        Me.ToolStrip_Terminliste = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Drucken = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridView_Terminliste = New System.Windows.Forms.DataGridView()
        Me.DateTimePicker_Von = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Bis = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Terminart = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Kurzwahl = New System.Windows.Forms.ComboBox()
        Me.Button_vor = New System.Windows.Forms.Button()
        Me.Button_zurück = New System.Windows.Forms.Button()
        Me.Button_Bestand_Akuallisieren = New System.Windows.Forms.Button()
        Me.ReportDocument_Terminliste = New ReportPrinting.ReportDocument()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuTermin_Kat.SuspendLayout()
        Me.GroupBox_Terminliste.SuspendLayout()
        Me.ToolStrip_Terminliste.SuspendLayout()
        CType(Me.DataGridView_Terminliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(700, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Value = 100
        Me.ToolStripProgressBar1.Visible = False
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        Me.BearbeitenToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.BearbeitenToolStripMenuItem.Text = "Bearbeiten"
        '
        'ButHinzufügenKontakt
        '
        Me.ButHinzufügenKontakt.Location = New System.Drawing.Point(6, 117)
        Me.ButHinzufügenKontakt.Name = "ButHinzufügenKontakt"
        Me.ButHinzufügenKontakt.Size = New System.Drawing.Size(75, 23)
        Me.ButHinzufügenKontakt.TabIndex = 2
        Me.ButHinzufügenKontakt.Text = "Hinzufügen"
        Me.ButHinzufügenKontakt.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridView2.Location = New System.Drawing.Point(6, 19)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView2.Size = New System.Drawing.Size(263, 90)
        Me.DataGridView2.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 110)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Hinzufügen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DataGridView4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.GridColor = System.Drawing.SystemColors.Control
        Me.DataGridView4.Location = New System.Drawing.Point(6, 19)
        Me.DataGridView4.MultiSelect = False
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.DataGridView4.RowHeadersVisible = False
        Me.DataGridView4.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView4.Size = New System.Drawing.Size(190, 85)
        Me.DataGridView4.TabIndex = 1
        '
        'ContextMenuTermin_Kat
        '
        Me.ContextMenuTermin_Kat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeueKategorieToolStripMenuItem, Me.UmbenennenToolStripMenuItem, Me.LöschenToolStripMenuItem})
        Me.ContextMenuTermin_Kat.Name = "ContextMenuKaontakt_Kat"
        Me.ContextMenuTermin_Kat.Size = New System.Drawing.Size(147, 70)
        '
        'NeueKategorieToolStripMenuItem
        '
        Me.NeueKategorieToolStripMenuItem.Name = "NeueKategorieToolStripMenuItem"
        Me.NeueKategorieToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.NeueKategorieToolStripMenuItem.Text = "Neu"
        '
        'UmbenennenToolStripMenuItem
        '
        Me.UmbenennenToolStripMenuItem.Enabled = False
        Me.UmbenennenToolStripMenuItem.Name = "UmbenennenToolStripMenuItem"
        Me.UmbenennenToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.UmbenennenToolStripMenuItem.Text = "Umbenennen"
        '
        'LöschenToolStripMenuItem
        '
        Me.LöschenToolStripMenuItem.Name = "LöschenToolStripMenuItem"
        Me.LöschenToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.LöschenToolStripMenuItem.Text = "Löschen"
        '
        'ImageList_Terminliste
        '
        Me.ImageList_Terminliste.ImageStream = CType(resources.GetObject("ImageList_Terminliste.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Terminliste.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Terminliste.Images.SetKeyName(0, "folder_user.png")
        Me.ImageList_Terminliste.Images.SetKeyName(1, "folder.png")
        '
        'GroupBox_Terminliste
        '
        Me.GroupBox_Terminliste.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Terminliste.Controls.Add(Me.ToolStrip_Terminliste)
        Me.GroupBox_Terminliste.Controls.Add(Me.DataGridView_Terminliste)
        Me.GroupBox_Terminliste.Location = New System.Drawing.Point(12, 34)
        Me.GroupBox_Terminliste.Name = "GroupBox_Terminliste"
        Me.GroupBox_Terminliste.Size = New System.Drawing.Size(801, 568)
        Me.GroupBox_Terminliste.TabIndex = 0
        Me.GroupBox_Terminliste.TabStop = False
        Me.GroupBox_Terminliste.Text = "Terminliste"
        '
        'ToolStrip_Terminliste
        '
        Me.ToolStrip_Terminliste.AutoSize = False
        Me.ToolStrip_Terminliste.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_Terminliste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Drucken, Me.ToolStripSeparator1})
        Me.ToolStrip_Terminliste.Location = New System.Drawing.Point(16, 182)
        Me.ToolStrip_Terminliste.Name = "ToolStrip_Terminliste"
        Me.ToolStrip_Terminliste.Size = New System.Drawing.Size(766, 35)
        Me.ToolStrip_Terminliste.Stretch = True
        Me.ToolStrip_Terminliste.TabIndex = 53
        Me.ToolStrip_Terminliste.Text = "ToolStrip1"
        '
        'ToolStripButton_Drucken
        '
        Me.ToolStripButton_Drucken.AutoSize = False
        Me.ToolStripButton_Drucken.Image = Global.Plugin_Terminliste.My.Resources.Resources.printer
        Me.ToolStripButton_Drucken.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Drucken.Name = "ToolStripButton_Drucken"
        Me.ToolStripButton_Drucken.Size = New System.Drawing.Size(114, 32)
        Me.ToolStripButton_Drucken.Text = "Ansicht Drucken"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'DataGridView_Terminliste
        '
        Me.DataGridView_Terminliste.AllowUserToAddRows = False
        Me.DataGridView_Terminliste.AllowUserToDeleteRows = False
        Me.DataGridView_Terminliste.AllowUserToResizeColumns = False
        Me.DataGridView_Terminliste.AllowUserToResizeRows = False
        Me.DataGridView_Terminliste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Terminliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Terminliste.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Terminliste.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView_Terminliste.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridView_Terminliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Terminliste.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Terminliste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Terminliste.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView_Terminliste.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_Terminliste.MultiSelect = False
        Me.DataGridView_Terminliste.Name = "DataGridView_Terminliste"
        Me.DataGridView_Terminliste.ReadOnly = True
        Me.DataGridView_Terminliste.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.DataGridView_Terminliste.RowHeadersVisible = False
        Me.DataGridView_Terminliste.RowHeadersWidth = 5
        Me.DataGridView_Terminliste.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_Terminliste.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_Terminliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Terminliste.Size = New System.Drawing.Size(795, 549)
        Me.DataGridView_Terminliste.TabIndex = 99
        '
        'DateTimePicker_Von
        '
        Me.DateTimePicker_Von.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Von.Location = New System.Drawing.Point(162, 8)
        Me.DateTimePicker_Von.Name = "DateTimePicker_Von"
        Me.DateTimePicker_Von.Size = New System.Drawing.Size(82, 20)
        Me.DateTimePicker_Von.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 13)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Anzeige der Termine von"
        '
        'DateTimePicker_Bis
        '
        Me.DateTimePicker_Bis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_Bis.Location = New System.Drawing.Point(279, 8)
        Me.DateTimePicker_Bis.Name = "DateTimePicker_Bis"
        Me.DateTimePicker_Bis.Size = New System.Drawing.Size(82, 20)
        Me.DateTimePicker_Bis.TabIndex = 56
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(253, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "bis"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ComboBox_Terminart)
        Me.Panel1.Controls.Add(Me.ComboBox_Kurzwahl)
        Me.Panel1.Controls.Add(Me.Button_vor)
        Me.Panel1.Controls.Add(Me.Button_zurück)
        Me.Panel1.Controls.Add(Me.GroupBox_Terminliste)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.DateTimePicker_Von)
        Me.Panel1.Controls.Add(Me.DateTimePicker_Bis)
        Me.Panel1.Controls.Add(Me.Button_Bestand_Akuallisieren)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(825, 614)
        Me.Panel1.TabIndex = 62
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(592, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "Terminart"
        '
        'ComboBox_Terminart
        '
        Me.ComboBox_Terminart.FormattingEnabled = True
        Me.ComboBox_Terminart.Items.AddRange(New Object() {"Schmied", "Impfungen"})
        Me.ComboBox_Terminart.Location = New System.Drawing.Point(649, 9)
        Me.ComboBox_Terminart.Name = "ComboBox_Terminart"
        Me.ComboBox_Terminart.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_Terminart.TabIndex = 76
        '
        'ComboBox_Kurzwahl
        '
        Me.ComboBox_Kurzwahl.FormattingEnabled = True
        Me.ComboBox_Kurzwahl.Items.AddRange(New Object() {"Tag", "Woche", "Monat", "Jahr"})
        Me.ComboBox_Kurzwahl.Location = New System.Drawing.Point(434, 9)
        Me.ComboBox_Kurzwahl.Name = "ComboBox_Kurzwahl"
        Me.ComboBox_Kurzwahl.Size = New System.Drawing.Size(72, 21)
        Me.ComboBox_Kurzwahl.TabIndex = 75
        '
        'Button_vor
        '
        Me.Button_vor.Image = Global.Plugin_Terminliste.My.Resources.Resources.resultset_next
        Me.Button_vor.Location = New System.Drawing.Point(512, 8)
        Me.Button_vor.Name = "Button_vor"
        Me.Button_vor.Size = New System.Drawing.Size(23, 23)
        Me.Button_vor.TabIndex = 74
        Me.Button_vor.UseVisualStyleBackColor = True
        '
        'Button_zurück
        '
        Me.Button_zurück.Image = Global.Plugin_Terminliste.My.Resources.Resources.resultset_previous
        Me.Button_zurück.Location = New System.Drawing.Point(405, 8)
        Me.Button_zurück.Name = "Button_zurück"
        Me.Button_zurück.Size = New System.Drawing.Size(23, 23)
        Me.Button_zurück.TabIndex = 73
        Me.Button_zurück.UseVisualStyleBackColor = True
        '
        'Button_Bestand_Akuallisieren
        '
        Me.Button_Bestand_Akuallisieren.Image = Global.Plugin_Terminliste.My.Resources.Resources.arrow_refresh
        Me.Button_Bestand_Akuallisieren.Location = New System.Drawing.Point(367, 8)
        Me.Button_Bestand_Akuallisieren.Name = "Button_Bestand_Akuallisieren"
        Me.Button_Bestand_Akuallisieren.Size = New System.Drawing.Size(23, 23)
        Me.Button_Bestand_Akuallisieren.TabIndex = 1
        Me.Button_Bestand_Akuallisieren.UseVisualStyleBackColor = True
        '
        'ReportDocument_Terminliste
        '
        Me.ReportDocument_Terminliste.Body = Nothing
        Me.ReportDocument_Terminliste.DocumentName = "Terminliste"
        Me.ReportDocument_Terminliste.PageFooter = Nothing
        Me.ReportDocument_Terminliste.PageHeader = Nothing
        '
        'Terminliste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Terminliste"
        Me.Size = New System.Drawing.Size(825, 614)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuTermin_Kat.ResumeLayout(False)
        Me.GroupBox_Terminliste.ResumeLayout(False)
        Me.ToolStrip_Terminliste.ResumeLayout(False)
        Me.ToolStrip_Terminliste.PerformLayout()
        CType(Me.DataGridView_Terminliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents DataGridView_Terminliste As System.Windows.Forms.DataGridView
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox_Terminliste As System.Windows.Forms.GroupBox
    Friend WithEvents ContextMenuTermin_Kat As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NeueKategorieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList_Terminliste As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip_Terminliste As System.Windows.Forms.ToolStrip
    Friend WithEvents UmbenennenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateTimePicker_Von As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Bis As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button_Bestand_Akuallisieren As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton_Drucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ReportDocument_Terminliste As ReportPrinting.ReportDocument
    Friend WithEvents ComboBox_Kurzwahl As System.Windows.Forms.ComboBox
    Friend WithEvents Button_vor As System.Windows.Forms.Button
    Friend WithEvents Button_zurück As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Terminart As System.Windows.Forms.ComboBox

End Class
