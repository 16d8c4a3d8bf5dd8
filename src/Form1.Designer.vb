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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.PlikToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtwórzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZapiszJakoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ZamknijToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EdycjaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CofnijToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WytnijToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopiujToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WklejToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsuńToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ZaznaczWszystkoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WidokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CzcionkaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TłoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasekstanuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ustawieniaStronyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.podglądWydrukuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.drukujToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(0, 26)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(292, 218)
        Me.TextBox1.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 244)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(292, 23)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(73, 18)
        Me.ToolStripStatusLabel1.Text = "Brak pliku"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlikToolStripMenuItem, Me.EdycjaToolStripMenuItem, Me.WidokToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(292, 26)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'PlikToolStripMenuItem
        '
        Me.PlikToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OtwórzToolStripMenuItem, Me.ZapiszJakoToolStripMenuItem, Me.ToolStripMenuItem1, Me.ustawieniaStronyToolStripMenuItem, Me.podglądWydrukuToolStripMenuItem, Me.drukujToolStripMenuItem, Me.ToolStripMenuItem3, Me.ZamknijToolStripMenuItem})
        Me.PlikToolStripMenuItem.Name = "PlikToolStripMenuItem"
        Me.PlikToolStripMenuItem.Size = New System.Drawing.Size(44, 22)
        Me.PlikToolStripMenuItem.Text = "&Plik"
        '
        'OtwórzToolStripMenuItem
        '
        Me.OtwórzToolStripMenuItem.Name = "OtwórzToolStripMenuItem"
        Me.OtwórzToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OtwórzToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.OtwórzToolStripMenuItem.Text = "&Otwórz..."
        '
        'ZapiszJakoToolStripMenuItem
        '
        Me.ZapiszJakoToolStripMenuItem.Name = "ZapiszJakoToolStripMenuItem"
        Me.ZapiszJakoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ZapiszJakoToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ZapiszJakoToolStripMenuItem.Text = "&Zapisz jako..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(215, 6)
        '
        'ZamknijToolStripMenuItem
        '
        Me.ZamknijToolStripMenuItem.Name = "ZamknijToolStripMenuItem"
        Me.ZamknijToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ZamknijToolStripMenuItem.Text = "Zam&knij"
        '
        'EdycjaToolStripMenuItem
        '
        Me.EdycjaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CofnijToolStripMenuItem, Me.WytnijToolStripMenuItem, Me.KopiujToolStripMenuItem, Me.WklejToolStripMenuItem, Me.UsuńToolStripMenuItem, Me.ToolStripMenuItem2, Me.ZaznaczWszystkoToolStripMenuItem})
        Me.EdycjaToolStripMenuItem.Name = "EdycjaToolStripMenuItem"
        Me.EdycjaToolStripMenuItem.Size = New System.Drawing.Size(64, 22)
        Me.EdycjaToolStripMenuItem.Text = "&Edycja"
        '
        'CofnijToolStripMenuItem
        '
        Me.CofnijToolStripMenuItem.Name = "CofnijToolStripMenuItem"
        Me.CofnijToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CofnijToolStripMenuItem.Text = "Cofnij"
        '
        'WytnijToolStripMenuItem
        '
        Me.WytnijToolStripMenuItem.Name = "WytnijToolStripMenuItem"
        Me.WytnijToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.WytnijToolStripMenuItem.Text = "Wytnij"
        '
        'KopiujToolStripMenuItem
        '
        Me.KopiujToolStripMenuItem.Name = "KopiujToolStripMenuItem"
        Me.KopiujToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.KopiujToolStripMenuItem.Text = "Kopiuj"
        '
        'WklejToolStripMenuItem
        '
        Me.WklejToolStripMenuItem.Name = "WklejToolStripMenuItem"
        Me.WklejToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.WklejToolStripMenuItem.Text = "Wklej"
        '
        'UsuńToolStripMenuItem
        '
        Me.UsuńToolStripMenuItem.Name = "UsuńToolStripMenuItem"
        Me.UsuńToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.UsuńToolStripMenuItem.Text = "Usuń"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(201, 6)
        '
        'ZaznaczWszystkoToolStripMenuItem
        '
        Me.ZaznaczWszystkoToolStripMenuItem.Name = "ZaznaczWszystkoToolStripMenuItem"
        Me.ZaznaczWszystkoToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ZaznaczWszystkoToolStripMenuItem.Text = "Zaznacz wszystko"
        '
        'WidokToolStripMenuItem
        '
        Me.WidokToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CzcionkaToolStripMenuItem, Me.TłoToolStripMenuItem, Me.PasekstanuToolStripMenuItem})
        Me.WidokToolStripMenuItem.Name = "WidokToolStripMenuItem"
        Me.WidokToolStripMenuItem.Size = New System.Drawing.Size(63, 22)
        Me.WidokToolStripMenuItem.Text = "&Widok"
        '
        'CzcionkaToolStripMenuItem
        '
        Me.CzcionkaToolStripMenuItem.Name = "CzcionkaToolStripMenuItem"
        Me.CzcionkaToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CzcionkaToolStripMenuItem.Text = "&Czcionka..."
        '
        'TłoToolStripMenuItem
        '
        Me.TłoToolStripMenuItem.Name = "TłoToolStripMenuItem"
        Me.TłoToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.TłoToolStripMenuItem.Text = "&Tło..."
        '
        'PasekstanuToolStripMenuItem
        '
        Me.PasekstanuToolStripMenuItem.Checked = True
        Me.PasekstanuToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PasekstanuToolStripMenuItem.Name = "PasekstanuToolStripMenuItem"
        Me.PasekstanuToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PasekstanuToolStripMenuItem.Text = "Pasek &stanu"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "txt"
        Me.OpenFileDialog1.Filter = "Pliki tekstowe (*.txt)|*.txt|Pliki INI (*.ini)|*.ini|Pliki źródłowe (*.vb)|*.vb" & _
            "| Wszystkie pliki (*.*)|*.*"
        Me.OpenFileDialog1.InitialDirectory = "."
        Me.OpenFileDialog1.Title = "Wczytaj plik"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "txt"
        Me.SaveFileDialog1.Filter = "Pliki tekstowe (*.txt)|*.txt|Pliki INI (*.ini)|*.ini|Pliki źródłowe (*.vb)|*.vb" & _
            "| Wszystkie pliki (*.*)|*.*"
        Me.SaveFileDialog1.InitialDirectory = "."
        Me.SaveFileDialog1.Title = "Zapisz do pliku"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(215, 6)
        '
        'ustawieniaStronyToolStripMenuItem
        '
        Me.ustawieniaStronyToolStripMenuItem.Name = "ustawieniaStronyToolStripMenuItem"
        Me.ustawieniaStronyToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ustawieniaStronyToolStripMenuItem.Text = "Ustawienia strony..."
        '
        'podglądWydrukuToolStripMenuItem
        '
        Me.podglądWydrukuToolStripMenuItem.Name = "podglądWydrukuToolStripMenuItem"
        Me.podglądWydrukuToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.podglądWydrukuToolStripMenuItem.Text = "Podgląd wydruku..."
        '
        'drukujToolStripMenuItem
        '
        Me.drukujToolStripMenuItem.Name = "drukujToolStripMenuItem"
        Me.drukujToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.drukujToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.drukujToolStripMenuItem.Text = "Drukuj..."
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.PrintDocument1
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 267)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "Notatnik.NET"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PlikToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtwórzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZapiszJakoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ZamknijToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EdycjaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CofnijToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WytnijToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KopiujToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WklejToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsuńToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ZaznaczWszystkoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WidokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CzcionkaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TłoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasekstanuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ustawieniaStronyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents podglądWydrukuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents drukujToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

End Class
