Imports System.IO
Public Class Form1
    ''' <summary>
    ''' Set by TextBox1_TextChanged, cleared after a successful open or save, and read by
    ''' Form1_FormClosing to decide whether to ask about unsaved changes.
    ''' </summary>
    Friend TekstZmieniony As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' The print menu item's handler has no Handles clause, so it is attached here after
        ' InitializeComponent has created the item.
        AddHandler drukujToolStripMenuItem.Click, AddressOf drukujToolStripMenuItem_Click
    End Sub

    Private Sub ZamknijToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZamknijToolStripMenuItem.Click
        ' Application.Exit still raises FormClosing, so closing from the menu also gets the
        ' unsaved-changes prompt.
        Application.Exit()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles Me.FormClosing
        If TekstZmieniony Then
            ' The third button, Cancel, is the default, so pressing Enter keeps the window open
            ' rather than discarding or saving.
            Dim res As DialogResult = MessageBox.Show( _
            "Czy zapisać zmiany w edytowanym dokumencie?", _
            Me.Text, MessageBoxButtons.YesNoCancel, _
            MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button3)
            Select Case res
                Case DialogResult.Yes

                    ' The save handler ignores its sender and event arguments, so Nothing is
                    ' passed for both.
                    ZapiszJakoToolStripMenuItem_Click(Nothing, Nothing)
                    ' A save cancelled in its dialog leaves the flag set and the window open.
                    e.Cancel = TekstZmieniony
                ' No closes without saving, leaving e.Cancel false.
                Case DialogResult.No
                Case DialogResult.Cancel
                    e.Cancel = True
                Case Else

                    e.Cancel = True
            End Select
        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        TekstZmieniony = True
    End Sub

    Private Sub PasekstanuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasekstanuToolStripMenuItem.Click
        PasekstanuToolStripMenuItem.Checked = Not PasekstanuToolStripMenuItem.Checked
        StatusStrip1.Visible = PasekstanuToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Reads the file line by line with ReadLine, so line endings are dropped; an empty file gives
    ''' an empty array, while any exception is reported in a message box and gives Nothing.
    ''' </summary>
    Public Shared Function CzytajPlikTekstowy(ByVal nazwaPliku As String) _
        As String()
        Dim linie As New List(Of String)
        Try
            Using sr As New StreamReader(nazwaPliku)
                Dim line As String
                line = sr.ReadLine()
                While Not (line Is Nothing)
                    linie.Add(line)
                    line = sr.ReadLine()
                End While
                sr.Close()
                Return linie.ToArray()
            End Using
        Catch e As Exception
            MessageBox.Show("Błąd odczytu pliku " & _
                nazwaPliku & " (" & e.Message & ")")
            Return Nothing
        End Try
    End Function

    Private Sub OtwórzToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OtwórzToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim nazwa As String = OpenFileDialog1.FileName
            Dim linie As String() = CzytajPlikTekstowy(nazwa)
            ' Nothing means the read failed and the error was already shown, so the text box and
            ' status label stay as they were.
            If linie Is Nothing Then Exit Sub
            ' Setting Lines raises TextChanged and sets the flag, which is why it is cleared only
            ' at the end.
            TextBox1.Lines = linie
            ' Keeps the part after the last backslash: for "C:\doc\a.txt" the index is 6, so
            ' Substring(7, 12 - 6 - 1) gives "a.txt"; with no backslash the index is -1 and the
            ' whole name is kept.
            Dim pozDelimitera As Integer = nazwa.LastIndexOf("\")
            ToolStripStatusLabel1.Text = _
                nazwa.Substring(pozDelimitera + 1, _
                nazwa.Length - pozDelimitera - 1)
            TekstZmieniony = False
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the file and writes every line followed by a newline, so the file always ends
    ''' with one; exceptions are not caught here and reach the caller.
    ''' </summary>
    Public Shared Sub ZapiszDoPlikuTekstowego(ByVal nazwaPliku As String, _
        ByVal tekst As String())
        Using sw As New StreamWriter(nazwaPliku)
            For Each line As String In tekst
                sw.WriteLine(line)
            Next
            sw.Close()
        End Using
    End Sub

    Private Sub ZapiszJakoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZapiszJakoToolStripMenuItem.Click
        ' The save dialog is pre-filled with the name last chosen in the open dialog, if any.
        Dim nazwaAktualna As String = OpenFileDialog1.FileName
        If nazwaAktualna.Length > 0 Then
            SaveFileDialog1.FileName = nazwaAktualna
        End If
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            nazwaAktualna = SaveFileDialog1.FileName
            ZapiszDoPlikuTekstowego(nazwaAktualna, TextBox1.Lines)
            Dim pozDelimitera As Integer = nazwaAktualna.LastIndexOf("\")
            ToolStripStatusLabel1.Text = nazwaAktualna.Substring(pozDelimitera + _
                1, nazwaAktualna.Length - pozDelimitera - 1)
            ' The flag is cleared only after the write, so a cancelled dialog leaves it set for
            ' FormClosing to see.
            TekstZmieniony = False
        End If
    End Sub

    Private Sub CzcionkaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CzcionkaToolStripMenuItem.Click
        ' The dialog starts from the current font, so Cancel leaves the text box unchanged.
        FontDialog1.Font = TextBox1.Font
        If FontDialog1.ShowDialog() = DialogResult.OK Then
            TextBox1.Font = FontDialog1.Font
        End If
    End Sub

    Private Sub TłoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TłoToolStripMenuItem.Click
        ColorDialog1.Color = TextBox1.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            TextBox1.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub CofnijToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CofnijToolStripMenuItem.Click
        TextBox1.Undo()
    End Sub

    Private Sub WytnijToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WytnijToolStripMenuItem.Click
        TextBox1.Cut()
    End Sub

    Private Sub KopiujToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopiujToolStripMenuItem.Click
        TextBox1.Copy()
    End Sub

    Private Sub WklejToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WklejToolStripMenuItem.Click
        TextBox1.Paste()
    End Sub

    Private Sub UsuńToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuńToolStripMenuItem.Click
        ' Replacing the selection with an empty string deletes it; with no selection nothing
        ' changes.
        TextBox1.SelectedText = ""
    End Sub

    Private Sub ZaznaczWszystkoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZaznaczWszystkoToolStripMenuItem.Click
        TextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' Holds the wrapped text of the print job in progress: built on its first page, read across
    ''' pages, and reset to Nothing when the text runs out so the next print or preview rebuilds it.
    ''' </summary>
    Dim sr As StringReader = Nothing

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The print worker reads the text box through Invoke, on the box's own thread.
        Dim fnt As Font = TextBox1.Invoke(New Func(Of Font)(Function() TextBox1.Font))
        ' Line height is measured on the page's own Graphics; with a 900-unit margin height and
        ' 18-unit lines, integer division gives 50 lines per page.
        Dim lineHeight As Integer = CInt(fnt.GetHeight(e.Graphics))
        Dim linesPerPage As Integer = e.MarginBounds.Height \ lineHeight
        ' Wrapping is done once per job, on the first page, not on every page.
        If IsNothing(sr) Then
            Dim text As String = ""
            For Each line As String In TextBox1.Invoke(New Func(Of String())(Function() TextBox1.Lines))
                Dim lineWidth As Single = e.Graphics.MeasureString(line, fnt).Width
                If lineWidth < e.MarginBounds.Width Then
                    text &= line & vbCrLf
                Else
                    Dim charWidth As Single = lineWidth / line.Length
                    Dim maxCharPerLine As Integer = CInt(e.MarginBounds.Width / charWidth)
                    Dim lineToPrint As String = line
                    Do
                        ' Breaks at the last space within the first maxCharPerLine characters, or
                        ' hard-cuts at maxCharPerLine when there is none.
                        Dim lastSpace As Integer = lineToPrint.Substring(0, Math.Min(maxCharPerLine, lineToPrint.Length)).LastIndexOf(" ")
                        Dim length As Integer
                        If lastSpace <> -1 Then
                            length = Math.Min(lastSpace, maxCharPerLine)
                        Else
                            length = maxCharPerLine
                        End If
                        text &= lineToPrint.Substring(0, length) & vbCrLf
                        ' Leading spaces are trimmed so a continuation line does not start with
                        ' the space it was broken at.
                        lineToPrint = lineToPrint.Substring(length).TrimStart(" "c)
                    Loop While lineToPrint.Length > maxCharPerLine
                    text &= lineToPrint & vbCrLf
                End If
            Next line
            sr = New System.IO.StringReader(text)
        End If
        ' Assumes another page follows unless the reader runs out while filling this one.
        e.HasMorePages = True
        For i As Integer = 1 To linesPerPage
            Dim linia As String
            linia = sr.ReadLine
            If IsNothing(linia) Then
                e.HasMorePages = False
                ' Resetting the reader lets a later preview or print start from the first line
                ' again.
                sr = Nothing
                Exit Sub
            End If
            ' Each line is drawn one line height below the previous, starting at the top margin.
            e.Graphics.DrawString(linia, fnt, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top + ((i - 1) * lineHeight))
        Next
    End Sub

    Private Sub ustawieniaStronyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ustawieniaStronyToolStripMenuItem.Click
        PageSetupDialog1.ShowDialog()
    End Sub

    Private Sub podglądWydrukuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles podglądWydrukuToolStripMenuItem.Click
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub drukujToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' The preview leaves its own controller on the document; the print goes to the printer.
            PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController()
            ' Printing runs on the worker thread, which is why PrintPage reads the text box
            ' through Invoke; the preview dialog calls the same handler.
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Print raises PrintPage once per page until HasMorePages is False.
        PrintDocument1.Print()
    End Sub
End Class
