Imports System.Drawing.Printing
Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests
    ''' <summary>
    ''' Answers the modal dialogs that the code under test opens, one answer a dialog, in order, from
    ''' timers on the test's thread, so that no test blocks.
    ''' </summary>
    Private Shared Sub Odpowiedz(poprzedni As Form, ParamArray odpowiedzi() As Action(Of Form))
        ' The timer ticks on the test's UI thread, which the modal dialog keeps pumping, so it can
        ' reach the dialog that PerformClick is blocked on. It polls every 100 ms until a new
        ' dialog appears.
        Dim t As New Windows.Forms.Timer() With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                Dim okno = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(o) o.Modal)
                ' poprzedni is the dialog answered just before, which may still be listed while it
                ' closes; skipping it keeps one dialog from taking two answers.
                If okno Is Nothing OrElse okno Is poprzedni Then Return
                t.Stop()
                ' The timer for the next answer starts before this answer is given, because giving
                ' it (closing a question, clicking a file dialog's button) can open the next
                ' dialog at once, and that dialog's loop runs inside this call.
                If odpowiedzi.Length > 1 Then Odpowiedz(okno, odpowiedzi.Skip(1).ToArray())
                odpowiedzi(0)(okno)
            End Sub
        t.Start()
    End Sub

    ''' <summary>Closes the dialog with the result, noting it in okna where that is given.</summary>
    Private Shared Function Wynik(odpowiedz As DialogResult, Optional okna As List(Of Form) = Nothing) As Action(Of Form)
        Return Sub(okno)
                   okna?.Add(okno)
                   ' Setting DialogResult on a modal form closes it and makes ShowDialog return
                   ' that value.
                   okno.DialogResult = odpowiedz
               End Sub
    End Function

    Private Shared Function Plik(nazwa As String) As Action(Of Form)
        Return Sub(okno)
                   ' Types the name into whichever control has focus and accepts, so this works
                   ' only for a file dialog that starts with focus on its name field.
                   okno.ActiveControl.Text = nazwa
                   okno.AcceptButton.PerformClick()
               End Sub
    End Function

    ''' <summary>The text of Mono's message box, which draws it rather than holding it in a control.</summary>
    Private Shared Function Komunikat(okno As Form) As String
        ' GetField returns Nothing if the field is absent, so on a platform without this field the
        ' call throws instead of returning text.
        Return CStr(okno.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(okno))
    End Function

    Private Shared Function NowyKatalog() As String
        ' A fresh random directory for each call keeps tests from seeing each other's files.
        Dim katalog = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(katalog)
        Return katalog
    End Function

    <Fact>
    Public Sub Start_PokazujeOknoMenuIPasekStanu()
        Using f As New Form1()
            f.Show()
            Assert.Equal("Notatnik.NET", f.Text)
            Assert.Equal({"&Plik", "&Edycja", "&Widok"}, f.MenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
            Assert.True(f.TextBox1.Visible)
            Assert.Equal("Brak pliku", f.ToolStripStatusLabel1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Otworz_WczytujeLinieINazwePoOstatnimUkosniku()
        ' On a Unix-like system the backslash is part of the file name, so the status bar is
        ' expected to show only "b.txt", the text after the last backslash.
        Dim nazwa = Path.Combine(NowyKatalog(), "a\b.txt")
        File.WriteAllText(nazwa, "pierwsza" & vbLf & "druga" & vbLf)
        Using f As New Form1()
            f.Show()
            ' The text is changed first, so TekstZmieniony being False afterwards shows that
            ' loading a file clears the flag even though loading changes the text box.
            f.TextBox1.Text = "edycja"
            Odpowiedz(Nothing, Plik(nazwa))
            f.OtwórzToolStripMenuItem.PerformClick()
            Assert.Equal({"pierwsza", "druga"}, f.TextBox1.Lines)
            Assert.Equal("b.txt", f.ToolStripStatusLabel1.Text)
            Assert.False(f.TekstZmieniony)
        End Using
    End Sub

    <Fact>
    Public Sub Otworz_PlikNieczytelny_KomunikatIZostawiaTekst()
        Dim okna As New List(Of Form)
        Using f As New Form1()
            f.Show()
            f.TextBox1.Text = "edycja"
            ' The first answer gives a path whose read fails; the second closes the resulting
            ' error box and keeps it so its text can be checked.
            Odpowiedz(Nothing, Plik("/proc/self/mem"), Wynik(DialogResult.OK, okna))
            f.OtwórzToolStripMenuItem.PerformClick()
            Assert.StartsWith("Błąd odczytu pliku /proc/self/mem (", Komunikat(okna.Single()))
            Assert.Equal("edycja", f.TextBox1.Text)
            Assert.Equal("Brak pliku", f.ToolStripStatusLabel1.Text)
            Assert.True(f.TekstZmieniony)
        End Using
    End Sub

    <Fact>
    Public Sub ZapiszJako_ZaczynaOdOtwartegoINadpisujeWszystkieLinie()
        Dim katalog = NowyKatalog()
        Dim otwarty = Path.Combine(katalog, "otwarty.txt")
        Dim zapisany = Path.Combine(katalog, "zapisany.txt")
        File.WriteAllText(otwarty, "x")
        ' The old content is longer and has more lines than what is saved, so any leftover text
        ' would show that the file was not fully replaced.
        File.WriteAllText(zapisany, "dawna dluga tresc" & vbLf & "i jeszcze jedna linia" & vbLf & "trzecia" & vbLf)
        Dim poczatkowa As String = Nothing
        Using f As New Form1()
            f.Show()
            Odpowiedz(Nothing, Plik(otwarty))
            f.OtwórzToolStripMenuItem.PerformClick()
            f.TextBox1.Text = "raz" & vbCrLf & "dwa"
            ' The first answer records the name the save dialog starts with, which must be the
            ' opened file, then picks the target. The second answers Yes to the overwrite
            ' question, which appears because zapisany already exists.
            Odpowiedz(Nothing,
                      Sub(okno)
                          poczatkowa = f.SaveFileDialog1.FileName
                          Plik(zapisany)(okno)
                      End Sub,
                      Wynik(DialogResult.Yes))
            f.ZapiszJakoToolStripMenuItem.PerformClick()
            Assert.Equal(otwarty, poczatkowa)
            ' The text's two lines are written each followed by Environment.NewLine, including the
            ' last one.
            Assert.Equal("raz" & Environment.NewLine & "dwa" & Environment.NewLine, File.ReadAllText(zapisany))
            ' After a save the status shows the full path, while after opening only the file name
            ' is expected.
            Assert.Equal(zapisany, f.ToolStripStatusLabel1.Text)
            Assert.False(f.TekstZmieniony)
        End Using
    End Sub

    <Fact>
    Public Sub Zamknij_PytaJakZamkniecieOkna()
        Dim okna As New List(Of Form)
        Using f As New Form1()
            f.Show()
            f.TextBox1.Text = "edycja"
            ' Cancel on the question must keep the form open: the menu item asks exactly as
            ' closing the window does.
            Odpowiedz(Nothing, Wynik(DialogResult.Cancel, okna))
            f.ZamknijToolStripMenuItem.PerformClick()
            Assert.Equal("Czy zapisać zmiany w edytowanym dokumencie?", Komunikat(okna.Single()))
            Assert.False(f.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Zamykanie_TakZapisujeNieZamykaAnulujZostawia()
        Dim nazwa = Path.Combine(NowyKatalog(), "zapis.txt")
        Using f As New Form1()
            f.Show()
            f.TextBox1.Text = "zmiana"
            ' Cancel on the save question keeps the form open.
            Odpowiedz(Nothing, Wynik(DialogResult.Cancel))
            f.Close()
            Assert.True(f.Visible)
            ' Yes followed by Cancel in the save dialog also keeps the form open, because nothing
            ' was saved.
            Odpowiedz(Nothing, Wynik(DialogResult.Yes), Wynik(DialogResult.Cancel))
            f.Close()
            Assert.True(f.Visible)
            ' Yes followed by a file name saves the text with a trailing new line, and then the
            ' form closes and is disposed.
            Odpowiedz(Nothing, Wynik(DialogResult.Yes), Plik(nazwa))
            f.Close()
            Assert.Equal("zmiana" & Environment.NewLine, File.ReadAllText(nazwa))
            Assert.True(f.IsDisposed)
        End Using
        Using f As New Form1()
            f.Show()
            f.TextBox1.Text = "zmiana"
            ' No closes the form without any save dialog being opened.
            Odpowiedz(Nothing, Wynik(DialogResult.No))
            f.Close()
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Edycja_DzialaNaPoluTekstowym()
        Using f As New Form1()
            f.Show()
            f.TextBox1.Text = "abc"
            f.ZaznaczWszystkoToolStripMenuItem.PerformClick()
            Assert.Equal("abc", f.TextBox1.SelectedText)
            f.KopiujToolStripMenuItem.PerformClick()
            f.UsuńToolStripMenuItem.PerformClick()
            Assert.Equal("", f.TextBox1.Text)
            f.WklejToolStripMenuItem.PerformClick()
            f.WklejToolStripMenuItem.PerformClick()
            Assert.Equal("abcabc", f.TextBox1.Text)
            ' Undo reverts only the last paste, leaving one "abc".
            f.CofnijToolStripMenuItem.PerformClick()
            Assert.Equal("abc", f.TextBox1.Text)
            ' Cutting the first character and pasting it back at the caret, which is at position
            ' 0, restores "abc".
            f.TextBox1.Select(0, 1)
            f.WytnijToolStripMenuItem.PerformClick()
            Assert.Equal("bc", f.TextBox1.Text)
            f.WklejToolStripMenuItem.PerformClick()
            Assert.Equal("abc", f.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Czcionka_UstawiaCzcionkePola()
        Using f As New Form1()
            f.Show()
            Odpowiedz(Nothing,
                      Sub(okno)
                          ' The font is set on the dialog while it is open, then the dialog is
                          ' accepted, so the form must copy FontDialog1.Font into the text box.
                          f.FontDialog1.Font = New Font(FontFamily.GenericMonospace, 14)
                          okno.AcceptButton.PerformClick()
                      End Sub)
            f.CzcionkaToolStripMenuItem.PerformClick()
            Assert.Equal(FontFamily.GenericMonospace.Name, f.TextBox1.Font.Name)
            Assert.Equal(14, f.TextBox1.Font.Size)
        End Using
    End Sub

    <Fact>
    Public Sub Tlo_UstawiaKolorTlaPola()
        Using f As New Form1()
            f.Show()
            Odpowiedz(Nothing,
                      Sub(okno)
                          f.ColorDialog1.Color = Color.Yellow
                          okno.DialogResult = DialogResult.OK
                      End Sub)
            f.TłoToolStripMenuItem.PerformClick()
            Assert.Equal(Color.Yellow.ToArgb(), f.TextBox1.BackColor.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub PasekStanu_UkrywaIPokazujeZZaznaczeniem()
        Using f As New Form1()
            f.Show()
            f.PasekstanuToolStripMenuItem.PerformClick()
            Assert.False(f.StatusStrip1.Visible)
            Assert.False(f.PasekstanuToolStripMenuItem.Checked)
            f.PasekstanuToolStripMenuItem.PerformClick()
            Assert.True(f.StatusStrip1.Visible)
            Assert.True(f.PasekstanuToolStripMenuItem.Checked)
        End Using
    End Sub

    ''' <summary>The pages that PrintDocument1 gives for the text, drawn by Form1's PrintPage handler.</summary>
    Private Shared Function Strony(f As Form1, tekst As String) As Bitmap()
        f.TextBox1.Text = tekst
        ' A preview controller renders the pages into images instead of sending them to a printer,
        ' and Print returns after all pages are drawn. Each page image is assumed to be a Bitmap.
        Dim podglad As New PreviewPrintController()
        f.PrintDocument1.PrintController = podglad
        f.PrintDocument1.Print()
        Return podglad.GetPreviewPageInfo().Select(Function(p) CType(p.Image, Bitmap)).ToArray()
    End Function

    Private Shared Function Png(strona As Bitmap) As Byte()
        Using m As New MemoryStream()
            ' PNG bytes give a pixel-exact comparison of two pages through Assert.Equal on arrays.
            strona.Save(m, Imaging.ImageFormat.Png)
            Return m.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub UstawieniaStrony_OtwieraOknoDlaDrukowanegoDokumentu()
        Dim okna As New List(Of Form)
        Using f As New Form1()
            f.Show()
            Odpowiedz(Nothing, Wynik(DialogResult.Cancel, okna))
            f.ustawieniaStronyToolStripMenuItem.PerformClick()
            Assert.Single(okna)
            Assert.Same(f.PrintDocument1, f.PageSetupDialog1.Document)
        End Using
    End Sub

    <Fact>
    Public Sub PodgladWydruku_PokazujePodgladDokumentu()
        Dim okna As New List(Of Form)
        Using f As New Form1()
            f.Show()
            f.TextBox1.Text = "tekst"
            Odpowiedz(Nothing, Wynik(DialogResult.Cancel, okna))
            f.podglądWydrukuToolStripMenuItem.PerformClick()
            Assert.Same(f.PrintPreviewDialog1, okna.Single())
            Assert.Same(f.PrintDocument1, f.PrintPreviewDialog1.Document)
        End Using
    End Sub

    ''' <summary>The rows of the page that hold print.</summary>
    Private Shared Function WierszeDruku(strona As Bitmap) As List(Of Integer)
        ' A row holds print if any pixel on it has brightness below 0.5, that is, dark marks on a
        ' light page.
        Return Enumerable.Range(0, strona.Height).Where(
            Function(y) Enumerable.Range(0, strona.Width).Any(Function(x) strona.GetPixel(x, y).GetBrightness() < 0.5)).ToList()
    End Function

    <Fact>
    Public Sub Wydruk_DzieliNaStronyWMarginesachIBudujeTekstOdNowa()
        Using f As New Form1()
            f.Show()
            ' 200 lines are too many for one page, so the handler must move on to further pages.
            Dim wydruk = Strony(f, String.Join(vbCrLf, Enumerable.Range(1, 200).Select(Function(i) "linia " & i)))
            Assert.True(wydruk.Length > 1)
            Dim brzeg = f.PrintDocument1.DefaultPageSettings.Margins
            ' Every printed row on the first page lies within Top through Height - Bottom - 1, so
            ' no line is drawn into the top or bottom margin.
            Assert.All(WierszeDruku(wydruk(0)), Sub(y) Assert.InRange(y, brzeg.Top, wydruk(0).Height - brzeg.Bottom - 1))
            ' Printing again yields a single page with print on it, so the handler must reset its
            ' position and rebuild its lines for each new print job instead of continuing from the
            ' last one.
            wydruk = Strony(f, "jedna linia")
            Assert.Single(wydruk)
            Assert.NotEmpty(WierszeDruku(wydruk(0)))
        End Using
    End Sub

    <Fact>
    Public Sub Wydruk_ZawijaPrzyOstatniejSpacjiATnieSlowoBezSpacji()
        Using f As New Form1()
            f.Show()
            f.TextBox1.Font = New Font(FontFamily.GenericMonospace, 10)
            Dim znak As Single
            Using g = Graphics.FromImage(New Bitmap(1, 1))
                ' The average width of one character is taken from 100 characters in a monospaced
                ' font.
                znak = g.MeasureString(New String("x"c, 100), f.TextBox1.Font).Width / 100
            End Using
            Dim ustawienia = f.PrintDocument1.DefaultPageSettings
            Dim szeroka = ustawienia.Margins
            ' Margins 30 characters wide.
            ustawienia.Margins = New Margins(szeroka.Left, ustawienia.PaperSize.Width - szeroka.Left - CInt(30.3 * znak), szeroka.Top, szeroka.Bottom)
            ' The 39-character line has spaces at positions 19 to 21, so it breaks at the last
            ' space within 30 characters and the run of spaces is dropped there. The 70 x's have
            ' no space and are cut into 30, 30 and 10.
            Dim zawiniete = Strony(f, "Krótka" & vbCrLf &
                                      "aaaaaaaaa bbbbbbbbb   cccccccccccc dddd" & vbCrLf &
                                      New String("x"c, 70))
            ustawienia.Margins = szeroka
            ' The expected pages are drawn from the same text split by hand, with the original
            ' margins, so nothing wraps. The left and top margins are unchanged, so matching text
            ' lands on the same pixels.
            Dim oczekiwane = Strony(f, "Krótka" & vbCrLf &
                                       "aaaaaaaaa bbbbbbbbb" & vbCrLf & "cccccccccccc dddd" & vbCrLf &
                                       New String("x"c, 30) & vbCrLf & New String("x"c, 30) & vbCrLf & New String("x"c, 10))
            Assert.Equal(oczekiwane.Length, zawiniete.Length)
            Assert.Equal(Png(oczekiwane(0)), Png(zawiniete(0)))
        End Using
    End Sub

    Private Shared Function Nowy(katalog As String, od As DateTime) As Boolean
        ' Only a file written at or after od counts, so output left by an earlier run does not
        ' pass the test.
        Return Directory.Exists(katalog) AndAlso Directory.GetFiles(katalog).Any(Function(p) File.GetLastWriteTime(p) >= od)
    End Function

    <Fact>
    Public Sub Drukuj_DrukujeNaDrukarkeWWatkuWorkera()
        ' The test expects the printer to write its output as a file into a PDF folder in the
        ' user's profile.
        Dim pdf = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Starting one second early allows for timestamps that are coarser than DateTime.Now.
        Dim poczatek = DateTime.Now.AddSeconds(-1)
        Dim watek As Integer = 0
        Using f As New Form1()
            f.Show()
            f.TextBox1.Text = "wydruk"
            ' As a preview leaves it under Mono.
            f.PrintDocument1.PrintController = New PreviewPrintController()
            ' watek stays 0 if no page is ever drawn.
            AddHandler f.PrintDocument1.PrintPage, Sub() watek = Thread.CurrentThread.ManagedThreadId
            ' OK accepts the print dialog.
            Odpowiedz(Nothing, Wynik(DialogResult.OK))
            f.drukujToolStripMenuItem.PerformClick()
            Dim koniec = DateTime.Now.AddSeconds(60)
            ' The loop keeps pumping messages for up to 60 seconds, so work the printing thread
            ' hands back to the UI thread can finish while the test waits for the file.
            While Not Nowy(pdf, poczatek) AndAlso DateTime.Now < koniec
                Application.DoEvents()
                Thread.Sleep(50)
            End While
        End Using
        Assert.NotEqual(0, watek)
        ' A page drawn on a thread other than the test's shows that printing ran off the UI
        ' thread.
        Assert.NotEqual(Thread.CurrentThread.ManagedThreadId, watek)
        Assert.True(Nowy(pdf, poczatek))
    End Sub
End Class
