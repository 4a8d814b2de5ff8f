''' <summary>
''' Checks the diploma form: its salutation by sex, the name written on it when Merlin's bookmark
''' arrives, a one-page landscape preview and print, the menu that opens the roll of winners, and
''' closing. Apri prepares each test by running Avvia to set the working directory and capture
''' standard output, then sets the shared Nome, Cognome and Maschio before the diploma opens.
''' </summary>
Public Class DiplomaTests

    ''' <summary>
    ''' Avvia's Form1 is closed at once. Waiting attesa milliseconds pumps messages, so bookmark
    ''' timers, which tick after one second, can fire.
    ''' </summary>
    Private Function Apri(Optional ByVal attesa As Integer = 1500) As diploma
        Avvia().Close()
        Nome = "Anna" : Cognome = "Bianchi" : Maschio = False
        Dim d As New diploma
        d.Show()
        Attendi(attesa)
        Return d
    End Function

    ''' <summary>
    ''' Counts the pages that PrintPage drew to the end: this handler runs after the diploma's own.
    ''' </summary>
    Private Function Pagine(ByVal d As diploma) As Func(Of Integer)
        Dim n As Integer
        AddHandler DirectCast(Campo(d, "pdoc"), PrintDocument).PrintPage, Sub() n += 1
        Return Function() n
    End Function

    <Fact>
    Public Sub Diploma_parla_per_sesso_e_scrive_il_nome_dopo_il_segno_30()
        Dim d = Apri(0)
        Assert.Equal("SI CERTIFICA CHE L'ALUNNA", d.Label2.Text)
        Assert.Contains("Merlin says: Bene, Anna, ora il documento è ufficiale", Uscita.ToString())
        ' Apri(0) skipped the wait, so Cognome is changed before the bookmark tick. NomeStringa
        ' reading Anna Verdi shows the name is built when the bookmark arrives, not when the form
        ' opens.
        Cognome = "Verdi"
        Attendi(1500)
        Assert.Equal("Anna Verdi", Campo(d, "NomeStringa"))
        Maschio = True
        Dim m As New diploma
        m.Show()
        Assert.Equal("SI CERTIFICA CHE L'ALUNNO", m.Label2.Text)
        Attendi(1500)
        m.Close()
        Chiama(d, "MenuItem6_Click")
        Application.OpenForms.OfType(Of albo).Single().Close()
        d.Close()
    End Sub

    <Fact>
    Public Sub Anteprima_disegna_la_pagina_orizzontale()
        Dim d = Apri()
        Dim disegnate = Pagine(d)
        Dim visti = Rispondi(DialogResult.None)
        Chiama(d, "MenuItem2_Click")
        Assert.Contains(visti, Function(x) TypeOf x Is PrintPreviewDialog)
        Assert.Equal(1, disegnate())
        Assert.True(DirectCast(Campo(d, "pdoc"), PrintDocument).DefaultPageSettings.Landscape)
        d.Close()
    End Sub

    <Fact>
    Public Sub Stampa_scrive_il_pdf()
        Dim d = Apri()
        ' The default printer is expected to leave a new .pdf here. The start is set one second
        ' back so that a file stamped within the same second still counts.
        Dim cartella = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim inizio = Now.AddSeconds(-1)
        Dim stampato = Function() IO.Directory.Exists(cartella) AndAlso
                           IO.Directory.GetFiles(cartella, "*.pdf").Any(Function(p) IO.File.GetLastWriteTime(p) > inizio)
        Dim disegnate = Pagine(d)
        Rispondi(DialogResult.OK)
        Chiama(d, "MenuItem3_Click")
        Assert.Equal(1, disegnate())
        For i = 1 To 60
            If stampato() Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.True(stampato())
        d.Close()
    End Sub

    <Fact>
    Public Sub Chiudi_chiude_il_diploma()
        Dim d = Apri()
        Chiama(d, "MenuItem4_Click")
        Assert.True(d.IsDisposed)
    End Sub
End Class
