''' <summary>
''' Plays Form1 through reflection and checks what Merlin and Peedy say, the colour indexes in Num,
''' and the pixels the window shows. Pieces are arranged and assigned cell by cell with Gioca and
''' Sistema from the Gioco module. Button4 assigns, Button11 undoes, the turn and swap buttons
''' permute a piece, and MenuItem2 starts a new game. Verdicts and the roll file depend on whether
''' errors were made and then undone or kept.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Searches all output since Avvia, so a line spoken earlier in the test still matches.
    ''' </summary>
    Private Function Dice(ByVal riga As String) As Boolean
        Return Uscita.ToString().Contains(riga)
    End Function

    Private Function Pezzo(ByVal f As Form1, ByVal n As Integer) As Integer()
        Dim num = DirectCast(Campo(f, "Num"), Integer(,))
        Return {num(n, 0), num(n, 1), num(n, 2), num(n, 3)}
    End Function

    ''' <summary>
    ''' The colour that the window shows at (x, y) of the control.
    ''' </summary>
    Private Function Schermo(ByVal c As Control, ByVal x As Integer, ByVal y As Integer) As Drawing.Color
        ' Reads the screen, not the control, so the form must be shown, uncovered and already
        ' drawn.
        Using b As New Drawing.Bitmap(1, 1), g = Drawing.Graphics.FromImage(b)
            g.CopyFromScreen(c.PointToScreen(New Drawing.Point(x, y)), Drawing.Point.Empty, New Drawing.Size(1, 1))
            Return b.GetPixel(0, 0)
        End Using
    End Function

    Private Function Colore(ByVal f As Form1, ByVal indice As Integer) As Integer
        Return Drawing.Color.FromName(DirectCast(Campo(f, "Colore"), String())(indice)).ToArgb()
    End Function

    <Fact>
    Public Sub Avvio_mostra_tavola_pannello_e_saluto()
        Dim f = Avvia()
        Assert.True(Dice("Merlin says: Io sono Mago Merlino e tu?"))
        Assert.Equal(25, f.Controls.OfType(Of PictureBox).Count)
        Assert.True(f.Panel1.Visible)
        Assert.True(f.Timer1.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub Presentazione_rifiuta_nome_vuoto_o_senza_sesso_e_risponde_per_sesso()
        Dim f = Avvia()
        f.TextNome.Text = "  mARIO"
        ' With a name but no sex chosen Merlin asks for the sex; with a sex but an empty name he
        ' asks for the name, and the panel stays open.
        Chiama(f, "Button5_Click")
        Assert.True(Dice("Non ho capito se sei maschio o femmina"))
        f.RadioButton2.Checked = True
        f.TextNome.Text = ""
        Chiama(f, "Button5_Click")
        Assert.True(Dice("Mi vuoi dire gentilemente come ti chiami"))
        Assert.True(f.Panel1.Visible)

        ' The name is trimmed and capitalised, so "  aNNA" is answered as Anna. Answering the
        ' dialog No brings the PRIMO PEZZO instructions, while Yes brings Procedi pure.
        f.TextNome.Text = "  aNNA"
        Rispondi(DialogResult.No)
        Chiama(f, "Button5_Click")
        Assert.True(Dice("avevo una zia che si chiamava Anna"))
        Assert.True(Dice("se fai clic sul pulsante PRIMO PEZZO"))
        Assert.False(f.Panel1.Visible)

        f.TextNome.Text = "  mARIO"
        f.TextCognome.Text = "rOSSI"
        f.RadioButton1.Checked = True
        Rispondi(DialogResult.Yes)
        Chiama(f, "Button5_Click")
        Assert.Equal("Mario Rossi", Nome & " " & Cognome)
        Assert.True(Maschio)
        Assert.True(Dice("avevo uno zio che si chiamava Mario"))
        Assert.True(Dice("Procedi pure"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Primo_pezzo_ha_quattro_colori_diversi()
        Dim f = Avvia()
        Chiama(f, "Button2_Click")
        Assert.Equal(4, Pezzo(f, 0).Distinct().Count(Function(c) c >= 0 AndAlso c <= 5))
        Assert.False(f.Button2.Enabled)
        Assert.True(f.Button4.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub Pulsanti_girano_e_scambiano_i_colori()
        Dim f = Avvia()
        Chiama(f, "Button2_Click")
        ' alto, basso, sinistro, destro
        Dim attesi As New Dictionary(Of String, Integer()) From {
            {"Button10_Click", {2, 3, 1, 0}}, {"Button3_Click", {3, 2, 0, 1}}, {"Button1_Click_2", {1, 0, 3, 2}},
            {"Button6_Click", {0, 1, 3, 2}}, {"Button7_Click", {1, 0, 2, 3}}, {"Button8_Click", {3, 1, 2, 0}}}
        ' Campo returns the form's own array, so writing into num changes the piece in hand.
        Dim num = DirectCast(Campo(f, "Num"), Integer(,))
        For Each pulsante In attesi
            ' Resetting the piece to 0,1,2,3 makes each result the permutation itself. Button10
            ' gives 2,3,1,0: the old left becomes the top and the old top becomes the right, a
            ' quarter turn.
            For i = 0 To 3
                num(0, i) = i
            Next
            Chiama(f, pulsante.Key)
            Assert.Equal(pulsante.Value, Pezzo(f, 0))
            ' Point (42, 10) lies in the top triangle, so it must show the new top colour.
            Assert.Equal(Colore(f, pulsante.Value(0)), Schermo(f.PicMain, 42, 10).ToArgb())
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub Assegna_copia_il_pezzo_e_dà_il_prossimo_compatibile()
        Dim f = Avvia()
        Gioca(f, 0)
        Assert.True(Dice("ora fai attenzione prima di assegnare il secondo pezzo"))
        Assert.Equal(Colore(f, Pezzo(f, 0)(0)), Schermo(DirectCast(Campo(f, "Pic"), PictureBox())(0), 42, 10).ToArgb())
        Assert.Equal(1, Campo(f, "NewDispo"))
        ' The next piece offered holds the first piece's right colour, so it can match on its
        ' left.
        Assert.Contains(Pezzo(f, 0)(3), Pezzo(f, 1))
        Gioca(f, 6)
        ' Cell 6 starts the second row, since 6 Mod 6 = 0. Cell 7 must match piece 6's right and
        ' cell 1's bottom, and the piece offered holds both colours.
        Assert.Contains(Pezzo(f, 6)(3), Pezzo(f, 7))
        Assert.Contains(Pezzo(f, 1)(1), Pezzo(f, 7))
        f.Close()
    End Sub

    <Fact>
    Public Sub Merlino_giudica_errori_rischio_e_sogna_alla_casella_11()
        Dim f = Avvia()
        Gioca(f, 5)
        Sistema(f)
        ' Sistema makes piece 6 fit, and Button7 then swaps its top and bottom. With four
        ' different colours, the top no longer equals cell 0's bottom.
        Chiama(f, "Button7_Click")
        Chiama(f, "Button4_Click")
        Assert.True(Dice("Questo rombo è un po' strano"))
        Assert.True(Campo(f, "errore") > 0)
        Chiama(f, "Button11_Click")
        Sistema(f)
        Chiama(f, "Button4_Click")
        Assert.True(Dice("ora devi tenere conto di \emp\due colori!"))

        Dim num = DirectCast(Campo(f, "Num"), Integer(,))
        Sistema(f)
        ' Piece 7's right now equals the bottom of cell 2, which lies above cell 8. Cell 8 would
        ' need that one colour on both its left and its top.
        num(7, 3) = num(2, 1)
        Chiama(f, "Button4_Click")
        Assert.True(Dice("Hai fatto una assegnazione che ti impedisce di andare avanti"))
        Chiama(f, "Button11_Click")
        Gioca(f, 11)
        Assert.True(Dice("chissà che in un prossimo gioco non si faccia un vestito nuovo anche per me"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Torna_indietro_rimette_in_mano_l_ultimo_pezzo()
        Dim f = Avvia()
        Gioca(f, 0)
        Dim primo = Pezzo(f, 0)
        Chiama(f, "Button11_Click")
        Assert.Equal(0, Campo(f, "NewDispo"))
        Assert.Equal(primo, Pezzo(f, 0))
        Assert.Equal(Colore(f, primo(0)), Schermo(f.PicMain, 42, 10).ToArgb())
        ' Undo at cell 0 leaves NewDispo at 0, and Button4 then assigns again from there.
        Chiama(f, "Button11_Click")
        Assert.Equal(0, Campo(f, "NewDispo"))
        Chiama(f, "Button4_Click")
        Assert.Equal(1, Campo(f, "NewDispo"))
        Gioca(f, 22)
        Sistema(f)
        Chiama(f, "Button7_Click")
        Chiama(f, "Button4_Click")
        ' Undoing a wrong assignment at the last cell, 23, enables Button4 again.
        Chiama(f, "Button11_Click")
        Assert.True(f.Button4.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub Vestito_perfetto_entra_nell_albo_e_apre_il_diploma()
        Dim f = Avvia()
        IO.File.Delete(".\albo")
        Nome = "Mario" : Cognome = "Rossi" : Maschio = True
        ' Cells 0 to 23 are all filled without error, so the roll gets one line with the surname
        ' first and two spaces after tempo:.
        Gioca(f, 23)
        Assert.False(f.Button4.Enabled)
        Assert.True(Dice(" Hai completato il vestito di Arlecchino in 0 minuti e "))
        Assert.True(Dice(" senza commettere alcun errore!"))
        Assert.True(Dice("Peedy says: Caro mago"))
        Assert.Matches("^Rossi Mario tempo:  0 minuti e \d+ secondi!$", IO.File.ReadAllLines(".\albo").Single())
        Attendi(1500)
        Dim d = Application.OpenForms.OfType(Of diploma).Single()
        Attendi(1500)
        d.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub Verdetti_per_esitazioni_e_toppe_sbagliate()
        Dim f = Avvia()
        IO.File.Delete(".\albo")
        Gioca(f, 6)
        Sistema(f)
        Chiama(f, "Button7_Click")
        Chiama(f, "Button4_Click")
        ' An error at cell 7 that is undone at once counts only as hesitation.
        Chiama(f, "Button11_Click")
        Gioca(f, 23)
        Assert.True(Dice("hai avuto solo qualche esitazione"))

        Chiama(f, "MenuItem2_Click")
        Gioca(f, 7)
        Sistema(f)
        Chiama(f, "Button7_Click")
        ' After a new game, a wrong piece at cell 8 is kept, so the verdict speaks of patches.
        ' Neither game was flawless, so the roll file is never written.
        Chiama(f, "Button4_Click")
        Gioca(f, 23)
        Assert.True(Dice("peccato per qualche toppa"))
        Assert.False(IO.File.Exists(".\albo"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Nuova_partita_riparte_da_capo()
        Dim f = Avvia()
        Gioca(f, 6)
        Sistema(f)
        Chiama(f, "Button7_Click")
        Chiama(f, "Button4_Click")
        ' A new game must clear the count, the errors and every correct flag, and keep the 25
        ' picture boxes.
        Chiama(f, "MenuItem2_Click")
        Assert.Equal(0, Campo(f, "NewDispo"))
        Assert.Equal(0, Campo(f, "errore"))
        Assert.DoesNotContain(True, DirectCast(Campo(f, "correct"), Boolean()))
        Assert.Equal(25, f.Controls.OfType(Of PictureBox).Count)
        Assert.True(f.Button2.Enabled)
        Assert.True(Dice("Via con la nuova partita!"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Tempo_in_minuti_e_secondi()
        Dim t As New DaiTempo
        t.StartTimer()
        ' Moving the private start back 125 seconds gives 2 × 60 + 5, that is 2 minutes and 5
        ' seconds.
        GetType(DaiTempo).GetField("Inizio", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(t, Now.AddSeconds(-125))
        t.StopTimer()
        Assert.Equal({2, 5}, {t.Minuti, t.Secondi})
    End Sub

    <Fact>
    Public Sub Albo_elenca_i_vincitori_vuoto_prima()
        Dim f = Avvia()
        IO.File.Delete(".\albo")
        ' MenuItem7 opens the roll as a form of its own, and with no file it lists nothing.
        Chiama(f, "MenuItem7_Click")
        Dim vuoto = Application.OpenForms.OfType(Of albo).Single()
        Assert.Equal(0, vuoto.Controls.OfType(Of ListBox).Single().Items.Count)
        vuoto.Close()
        IO.File.WriteAllLines(".\albo", {"Rossi Mario tempo:  2 minuti e 5 secondi!", "Bianchi Anna tempo:  1 minuti e 9 secondi!"})
        Dim visti = Rispondi(DialogResult.None)
        ' Rispondi closes the roll that MenuItem4 shows and keeps it in visti. Its list box still
        ' holds both lines in file order.
        Chiama(f, "MenuItem4_Click")
        Assert.Equal({"Rossi Mario tempo:  2 minuti e 5 secondi!", "Bianchi Anna tempo:  1 minuti e 9 secondi!"},
                     visti.Single().Controls.OfType(Of ListBox).Single().Items.Cast(Of String))
        f.Close()
    End Sub

    <Fact>
    Public Sub Aiuto_leggimi_sta_accanto_al_programma()
        Dim leggimi = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "leggimi.htm")
        Assert.Contains("PRIMO PEZZO", IO.File.ReadAllText(leggimi))
    End Sub

    <Fact>
    Public Sub Esci_termina_il_programma()
        ' Runs the test assembly as its own process, whose Main calls MenuItem3_Click. Exit code 0
        ' rather than Main's 3 shows that MenuItem3 ended the program.
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Ungaria.Tests.exe") & """") With {
                              .UseShellExecute = False, .RedirectStandardOutput = True})
        ' Reading all the output before waiting keeps a full pipe from blocking the child process.
        Dim detto = p.StandardOutput.ReadToEnd()
        Assert.True(p.WaitForExit(60000))
        Assert.Contains("Io sono Mago Merlino", detto)
        Assert.Equal(0, p.ExitCode)
    End Sub
End Class
