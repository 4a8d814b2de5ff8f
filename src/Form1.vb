' Runs a colour-matching puzzle. The player fills a 4-by-6 grid of square tiles, each split into
' four coloured triangles, so that touching triangles of neighbouring tiles share a colour, while
' two AgentObjects characters comment on the play. DaiPezzo puts a random tile for slot NewDispo
' into the preview box PicMain. The rotate and swap buttons permute that tile's colour indices in
' Num and redraw it, and Button4 calls Assegna, which paints the tile into its grid cell, checks
' it with esatto and rischio, and then advances NewDispo. Num, NewDispo, errore and correct are
' shared by all these methods, so every button acts on whichever slot NewDispo points at.
' CaricaPersonaggio must run before Nuovo; on a clean last tile Assegna appends the player's time
' to a file, and a speech bookmark then opens the diploma form.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The single-threaded apartment attribute is needed by Windows Forms and by the COM-based
    ''' agent controls; Main runs the message loop on a new Form1.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Nuove variabili
    Private Graphic(23) As System.Drawing.Graphics
    ''' <summary>
    ''' Num stores indices into this array, so valid colour indices are 0 to 5; Color.FromName turns
    ''' each name into a drawing colour.
    ''' </summary>
    Private Colore() As String = New String() {"Red", "Green", "Magenta", "Yellow", "Blue", "Cyan"}
    ''' <summary>
    ''' Each Triangolo draws one triangle of a tile with its apex at the tile centre: alto on the
    ''' top edge, basso on the bottom, sinistro on the left and destro on the right.
    ''' </summary>
    Private alto As New Triangolo
    Private basso As New Triangolo
    Private destro As New Triangolo
    Private sinistro As New Triangolo
    ''' <summary>
    ''' Colour indices for the 24 tiles: column 0 is top, 1 bottom, 2 left, 3 right, and column 4 is
    ''' only the temporary slot the permutation buttons use while swapping. Tile n lies in row n \ 6
    ''' and column n Mod 6, so its left neighbour is n - 1 and the tile above it is n - 6.
    ''' </summary>
    Private Num(23, 4) As Integer
    'Adesso serve:
    Private Pic(23) As PictureBox   'In tutto abbiamo 24 pezzi
    'NewDispo (Variabile che ci indica qual è il prossimo dispositivo)
    Private NewDispo As Integer = 0
    ''' <summary>
    ''' Draws the marker that Timer1_Tick puts on the cell about to be filled.
    ''' </summary>
    Private MyRec As New Rettangolo
    ''' <summary>
    ''' Counts mismatched assignments: esatto adds one for each call on a tile that does not fit,
    ''' and Assegna adds one more for interior tiles. Nuovo resets it, and at the last tile a
    ''' nonzero value rules out the perfect ending.
    ''' </summary>
    Private errore As Integer = 0
    ''' <summary>
    ''' correct(n) tells whether tile n, as last assigned, matched its neighbours. Nuovo sets all
    ''' back to False.
    ''' </summary>
    Private correct(23) As Boolean
    ''' <summary>
    ''' Started when the first tile is drawn; stopped and read as minutes and seconds only when tile
    ''' 23 is assigned with a correct fit.
    ''' </summary>
    Private TuoTempo As New DaiTempo

    Private Th As System.Threading.Thread

    ''' <summary>
    ''' Declared WithEvents so Agent1_Bookmark receives the bookmark raised during Merlin's last
    ''' speech.
    ''' </summary>
    Private WithEvents Agent1 As AgentObjects.Agent
    ''' <summary>
    ''' Handles to the loaded characters; every Speak, Play and Think in this form goes through
    ''' them.
    ''' </summary>
    Dim Merlino As AgentObjects.IAgentCtlCharacterEx
    Const Personaggio As String = "Merlin"
    Dim Peedy As AgentObjects.IAgentCtlCharacterEx
    Private Agent2 As AgentObjects.Agent
    Const Personaggio2 As String = "Peedy"
    Private Const BallonOn As Integer = &H1
    Private Const SizeToText As Integer = &H2
    Private Const AutoHide As Integer = &H4
    Private Const AutoPace As Integer = &H8
    ''' <summary>
    ''' Hold the request of each character's latest queued action, so the other character's Wait can
    ''' hold back until that action has ended.
    ''' </summary>
    Private MerlinRequest As AgentObjects.IAgentCtlRequest
    Private PeedyRequest As AgentObjects.IAgentCtlRequest

    Private Azione As Integer
    ''' <summary>
    ''' Creates and connects one agent control per character, loads each from its .acs file in the
    ''' working folder, and queues Merlin's greeting. Peedy is loaded and styled here but stays
    ''' hidden until the final sequence in Assegna.
    ''' </summary>
    Private Sub CaricaPersonaggio()
        Agent1 = New AgentObjects.Agent
        Agent1.Connected = True
        Agent1.Characters.Load(Personaggio, "Merlin.acs")
        Merlino = Agent1.Characters(Personaggio)

        Agent2 = New AgentObjects.Agent
        Agent2.Connected = True
        Agent2.Characters.Load(Personaggio2, "Peedy.acs")
        Peedy = Agent2.Characters(Personaggio2)

        With Merlino
            ' Both characters get the same language ID and balloon font, so their balloons look
            ' alike.
            .LanguageID = &H410
            .Balloon.FontName = "Arial"
            .Balloon.FontSize = 10
            .Show()
            ' Places Merlin 220 pixels to the left of the preview box, level with its top.
            .MoveTo(PicMain.Left - 220, PicMain.Top)
            .Speak("Iniziamo subito con le presentazioni ...")
            .Speak("Io sono Mago Merlino e tu?")
            .Play("GestureRight")
        End With

        With Peedy
            .LanguageID = &H410
            .Balloon.FontName = "Arial"
            .Balloon.FontSize = 10
        End With
    End Sub

    ''' <summary>
    ''' Order matters here. CaricaPersonaggio must come first because Nuovo calls Merlino.Show, and
    ''' Nuovo switches back on the timer that is disabled below.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CaricaPersonaggio()

        Timer1.Enabled = False      'Disabilita il timer
        ' Assigning stays blocked until Button2 has produced the first tile.
        Button4.Enabled = False
        TextNome.Focus()
        Nuovo()         'Richiama la subroutine
    End Sub
    ''' <summary>
    ''' Short greeting for a player who already knows the rules; in agent speech text a vertical bar
    ''' separates alternative lines, and one of them is spoken.
    ''' </summary>
    Private Sub MerlinIntro2()
        Merlino.Play("RestPose")
        Merlino.Speak("Procedi pure, " & Nome & "|Il vestito di Arlecchino è nelle tue mani ...!|Procedi pure...")
    End Sub
    ''' <summary>
    ''' Full explanation for a new player. Play and Speak calls join the character's queue, so
    ''' gestures and lines run one after the other; the backslash tags mark emphasis and pauses in
    ''' milliseconds.
    ''' </summary>
    Private Sub MerlinIntro()
        Merlino.Play("RestPose")
        Merlino.Speak("Bene " & Nome)
        Merlino.Speak("sono qui per presentarti questo nuovo gioco")
        Merlino.Speak("lascia che ci metta un po' di enfasi ...")
        Merlino.Play("Announce")
        Merlino.Speak("Signore e signori ...")
        Merlino.Speak("\emp\ Il vestito di Arlecchino!")
        Merlino.Play("Congratulate_2")
        Merlino.Speak("ed ora una breve spiegazione del gioco")
        Merlino.Play("GestureLeft")
        Merlino.Speak("se fai clic sul pulsante PRIMO PEZZO ottieni la prima toppa ")
        Merlino.Play("Pleased")
        Merlino.Speak(" i successivi pezzi ti saranno dati automaticamente ")
        Merlino.Speak("lo scopo del gioco è realizzare una stoffa fatta per intero di rombi ")
        Merlino.Speak("\pau=500\")
        Merlino.Speak("ci vuole molta attenzione nell'unire i pezzi ")
        Merlino.Speak("i colori vicini devono essere sempre uguali per potere ottenere i rombi...")
        Merlino.Play("LookDownReturn")
        Merlino.Speak("non prendertela se qualche volta sbagli ...")
        Merlino.Speak("il pulsante in basso con la mia immagine ti permette di tornare sui tuoi passi...")
        Merlino.Play("Pleased")
        Merlino.Play("RestPose")
        Merlino.Speak("\pau=200\per iniziare assegna il primo pezzo ")
    End Sub
    ''' <summary>
    ''' Fills Num(NewDispo, 0..3) with four different colour indices, so a tile never repeats a
    ''' colour. Randomize reseeds the generator on every call.
    ''' </summary>
    Private Sub DaiColori()
        Dim i, j As Integer


        Randomize()

        Dim arr(5) As Integer

        ' arr(c) = 1 means colour c is already on this tile; the array is cleared at the start of
        ' each call.
        For i = 0 To 5
            arr(i) = 0
        Next i
        'Compiliamo il vettore per le prime due
        For i = 0 To 3
            Do
                ' Converting Rnd() * 5 to Integer rounds the value, so j can be 0 to 5 and all six
                ' colours are reachable. The loop repeats until it draws a colour not yet used.
                j = Rnd() * 5
            Loop While (arr(j) = 1)
            arr(j) = 1
            Num(NewDispo, i) = j
        Next i
    End Sub
    ''' <summary>
    ''' Generates the tile for slot NewDispo and shows it in PicMain. After the first tile,
    ''' DaiColori is repeated until the tile contains the colours its placed neighbours demand. The
    ''' colour only has to be present somewhere; the player then moves it to the right side with the
    ''' rotate and swap buttons.
    ''' </summary>
    Private Sub DaiPezzo()    'Ora propongo un pezzo
        'Inizio col ciclare

        Dim NewGraph As System.Drawing.Graphics
        Dim i As Integer

        Dim Width As Integer = PicMain.Width
        Dim Height As Integer = PicMain.Height

        Dim intesta As Boolean = False
        Dim intesta2 As Boolean = False


        'Cosa esce per primo non ha importanza
        'Per il secondo bisogna stare attenti

        Select Case NewDispo
            ' Tile 0 has no neighbours yet, so any four colours will do.
            Case 0
                DaiColori()
            ' First row: the tile must contain the right colour of its left neighbour, Num(n - 1,
            ' 3). For example, if tile 2 has right colour 4, tile 3 is redrawn until one of its
            ' four colours is 4.
            Case 1, 2, 3, 4, 5  'L'orientamento è tipo "3"
                Do
                    intesta = False
                    DaiColori()
                    For i = 0 To 3      'Per vedere se l'avevo già messo
                        If Num(NewDispo, i) = Num(NewDispo - 1, 3) Then
                            intesta = True
                            Exit For    'Esco dal FOR
                        End If
                    Next i
                    'A questo punto non servono controlli
                Loop While intesta <> True
            ' Tiles 6, 12 and 18 start a row, so only the bottom colour of the tile above, Num(n -
            ' 6, 1), is required.
            Case 6, 12, 18  'Orientamento tipo "2"
                Do
                    intesta = False
                    DaiColori()
                    For i = 0 To 3
                        If Num(NewDispo, i) = Num(NewDispo - 6, 1) Then
                            intesta = True
                            Exit For
                        End If
                    Next i
                Loop While intesta <> True
                'Non si devono toccare, ma devono essere compatibili
            Case 7, 8, 9, 10, 11, 13, 14, 15, 16, 17, 19, 20, 21, 22, 23   ' --> Tipo "1"
                ' Redraws until the tile holds both the right colour of the left neighbour and the
                ' bottom colour of the tile above.
                Do
                    intesta = False
                    intesta2 = False
                    DaiColori()
                    For i = 0 To 3
                        If Num(NewDispo, i) = Num(NewDispo - 6, 1) Then
                            intesta = True
                            Exit For    'Esco dal FOR
                        End If
                    Next i
                    For i = 0 To 3
                        If Num(NewDispo, i) = Num(NewDispo - 1, 3) Then
                            intesta2 = True
                            Exit For    'Esco dal FOR
                        End If
                    Next i
                    'A questo punto non servono controlli
                Loop While intesta <> True OrElse intesta2 <> True
        End Select

        ' This Graphics is used only to clear the preview before the four triangles are drawn over
        ' it.
        NewGraph = PicMain.CreateGraphics
        'Parte con un registro vuoto:
        NewGraph.Clear(System.Drawing.Color.Transparent)

        ' Each triangle spans one edge of PicMain and meets the others at the centre (Width \ 2,
        ' Height \ 2). Its colour comes from Num(NewDispo, k) through Colore, in the order top,
        ' bottom, left, right.
        alto.daiShape(PicMain, 0, 0, Width, 0, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 0))))
        basso.daiShape(PicMain, 0, Height, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 1))))
        sinistro.daiShape(PicMain, 0, 0, 0, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 2))))
        destro.daiShape(PicMain, Width, 0, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 3))))
    End Sub

    ''' <summary>
    ''' Starts a game. It builds a fresh set of cells with DaiCanvas, resets the current slot, the
    ''' error count and the correct flags, and blanks every cell. It also turns on Timer1 so cell 0
    ''' is marked.
    ''' </summary>
    Private Sub Nuovo()
        Dim Mygraph(23) As System.Drawing.Graphics
        DaiCanvas()
        NewDispo = 0    'Ad ogni avvio si comincia da capo
        errore = 0  'Azzera il contatore errori
        Button4.Enabled = False
        ' Re-enabled so the player can ask for the first tile again.
        Button2.Enabled = True
        For i As Integer = 0 To 23
            Mygraph(i) = Pic(i).CreateGraphics
            Mygraph(i).Clear(System.Drawing.Color.White)
            Mygraph(i).Dispose()
            correct(i) = False 'Inizializza correct a falso!
        Next i
        Merlino.Show()
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Draws the first tile, starts the game clock and disables itself; every later tile comes from
    ''' Button4_Click.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DaiPezzo()      'Va direttamente alla "Dai Pezzo"
        Button4.Enabled = True      'Se va bene lo abilita
        TuoTempo.StartTimer()
        'arrivati qui veniamo al controllo
        Button2.Enabled = False     'Impedisce ulteriori scelte

    End Sub
    ''' <summary>
    ''' Paints the current tile from Num into its grid cell Pic(NewDispo) and has Merlin comment
    ''' according to the tile's position. It then records in correct whether the tile fits its
    ''' neighbours. On tile 23 with a correct fit, it stops the clock and picks one of three
    ''' endings. The caller advances NewDispo.
    ''' </summary>
    Private Sub Assegna()
        Dim consegna As String
        Dim j As Integer

        'Faccio finta che la pic() sia quella normale
        Dim Width As Integer = Pic(1).Width
        ' All cells share the same size.
        Dim Height As Integer = Pic(1).Height
        ' A relative path, so the record file lives in the current working folder.
        Dim filealbo As String = ".\albo"
        Dim fileout As IO.StreamWriter

        ' consegna is the certificate line Merlin reads in the perfect ending; Maschio selects the
        ' masculine or feminine wording.
        If Maschio Then
            consegna = "Al nostro " & Nome & " " & Cognome & " viene consegnato il Diploma di merito ..."
        Else
            consegna = "La nostra " & Nome & " " & Cognome & " riceve il suo \emp\Diploma di merito ..."
        End If
        ' The same four triangles as in the preview, drawn into the tile's grid cell at the cell
        ' size.
        alto.daiShape(Pic(NewDispo), 0, 0, Width, 0, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 0))))
        basso.daiShape(Pic(NewDispo), 0, Height, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 1))))
        sinistro.daiShape(Pic(NewDispo), 0, 0, 0, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 2))))
        destro.daiShape(Pic(NewDispo), Width, 0, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 3))))


        Select Case NewDispo
            ' Tile 0 has nothing to match, so there is no check; Merlin only warns about the next
            ' tile.
            Case 0
                Merlino.Play("LookRight")
                Merlino.Speak("ora fai attenzione prima di assegnare il secondo pezzo")
                Merlino.Speak("se è necessario cambia la disposizione dei colori utilizzando i pulsanti in basso")
            Case 1
                ' Each esatto call both tests the tile and updates errore.
                If esatto() = False Then
                    Merlino.StopAll()
                    Merlino.Play("LooKRightReturn")
                    Merlino.Play("Sad")
                    Merlino.Speak("Questo rombo è un po' strano|Non mi pare che abbia fatto una buona assegnazione|Questa assegnazione ti rovina il lavoro: torna sui tuoi passi")
                Else
                    Merlino.StopAll()
                    Merlino.Play("Pleased")
                    Merlino.Speak("Sei soddisfatto del primo rombo ottenuto?")
                    Merlino.Play("RestPose")
                    Merlino.Speak("procedi pure ... la prima riga è particolarmente facile")
                End If
            ' Middle of the first row: a mismatch brings a warning, and a fit brings no remark.
            Case 2, 3, 4    ' --> "3"
                If esatto() = False Then
                    Merlino.StopAll()
                    Merlino.Play("LooKRightReturn")
                    Merlino.Play("Sad")
                    Merlino.Speak("Questo rombo è un po' strano|Non mi pare che abbia fatto una buona assegnazione|Questa assegnazione ti rovina il lavoro: torna sui tuoi passi")
                End If
            ' Tile 5 ends the first row, so a fit is followed by a warning that the next row must
            ' also match the colour above.
            Case 5  ' --> "3"
                If esatto() = False Then
                    Merlino.StopAll()
                    Merlino.Play("LooKRightReturn")
                    Merlino.Play("Sad")
                    Merlino.Speak("Questo rombo è un po' strano|Non mi pare che abbia fatto una buona assegnazione|Questa assegnazione ti rovina il lavoro: torna sui tuoi passi")
                Else
                    Merlino.StopAll()
                    Merlino.Play("GetAttention")
                    Merlino.Speak("ora stai attento al colore che sta in alto!")
                    Merlino.Play("RestPose")
                End If
            ' Tile 6 starts row two; after the fit check, rischio tests whether this tile's right
            ' colour already blocks tile 7.
            Case 6    ' --> Pezzo tipo "2"
                If esatto() = False Then
                    Merlino.StopAll()
                    Merlino.Play("LooKRightReturn")
                    Merlino.Play("Sad")
                    Merlino.Speak("Questo rombo è un po' strano|Non mi pare che abbia fatto una buona assegnazione|Questa assegnazione ti rovina il lavoro: torna sui tuoi passi")
                Else
                    ' rischio is True when the right colour equals the bottom colour of the tile
                    ' above the next one. The next tile would then need that colour both on top
                    ' and on its left, which four distinct colours cannot give.
                    If rischio() = True Then
                        Merlino.StopAll()
                        Merlino.Play("Sad")
                        Merlino.Speak(" Hai fatto una assegnazione che ti impedisce di andare avanti")
                        Merlino.Speak("Annulla col tasto in basso e poi fai in modo che il colore destro non coincida col colore in basso del successivo ...")
                        Merlino.Play("Think")
                        Merlino.Think("... sarò stato chiaro?")
                    Else
                        Merlino.Play("GetAttention")
                        Merlino.Speak("Attenzione: ora devi tenere conto di \emp\due colori!")
                        Merlino.Play("RestPose")
                    End If
                End If
            ' Tile 11 gets only Merlin's daydream and no spoken check, although correct(11) is
            ' still set at the end.
            Case 11       'Mago Merlino sogna:
                MerlinoSogna()
            Case 7, 8, 9, 10, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22   ' --> Pezzo "1"
                If esatto() = False Then
                    Merlino.StopAll()

                    ' This increment comes on top of the one esatto makes, so mismatches on these
                    ' tiles weigh more in errore.
                    errore += 1


                    Merlino.Play("LooKRightReturn")
                    Merlino.Play("Sad")
                    Merlino.Speak("Questo rombo è un po' strano|Non mi pare che abbia fatto una buona assegnazione|Questa assegnazione ti rovina il lavoro: torna sui tuoi passi")
                Else
                    If rischio() = True Then
                        Merlino.StopAll()
                        Merlino.Play("Sad")
                        Merlino.Speak(" Hai fatto una assegnazione che ti impedisce di andare avanti")
                        Merlino.Speak("Annulla col tasto in basso e poi fai in modo che il colore destro non coincida col colore in basso del successivo ...")
                        Merlino.Play("Think")
                        Merlino.Think("... sarò stato chiaro?")
                    End If
                End If
            ' Last tile: only a correct fit leads to the clock stop and the endings below.
            Case 23 ' Fine ... c'è il trucco finale:
                If esatto() = False Then
                    Merlino.StopAll()
                    Merlino.Play("LooKRightReturn")
                    Merlino.Play("Sad")
                    Merlino.Speak("Questo rombo è un po' strano|Non mi pare che abbia fatto una buona assegnazione|Questa assegnazione ti rovina il lavoro: torna sui tuoi passi")
                Else
                    TuoTempo.StopTimer()
                    Dim min, sec As Integer


                    min = TuoTempo.Minuti
                    sec = TuoTempo.Secondi

                    'Eseguo un'altra verifica sull'aver sbagliato
                    'Con Correct
                    Dim contaerr As Integer
                    ' Counts tiles 1 to 22 whose last assignment did not fit. Tiles 0 and 23 are
                    ' not counted, and correct(23) is only written after this block.
                    For j = 1 To 22
                        If correct(j) = False Then
                            contaerr += 1
                        End If
                    Next j

                    Merlino.Play("Congratulate_2")

                    ' Three endings. With no bad tile and no mismatch ever, the time is recorded
                    ' and the diploma follows. With no bad tile left but earlier mismatches,
                    ' Merlin praises the work. With tiles still not fitting, he mentions the
                    ' patches.
                    If contaerr = 0 AndAlso errore = 0 Then
                        MerlinRequest = Merlino.Play("Congratulate")

                        MerlinRequest = Merlino.Speak(" Hai completato il vestito di Arlecchino in " & min & " minuti e " & sec & " secondi!")
                        MerlinRequest = Merlino.Speak(" senza commettere alcun errore!")

                        ' Adds one line with surname, name and time; AppendText creates the file
                        ' if it does not yet exist.
                        fileout = IO.File.AppendText(filealbo)
                        fileout.Write(Cognome & " " & Nome & " tempo:  " & min & " minuti e " & sec & " secondi!" & vbCrLf)
                        fileout.Flush()
                        fileout.Close()
                        MerlinRequest = Merlino.Speak("\emp\fiato alle trombe")
                        MerlinRequest = Merlino.Play("DontRecognize")
                        'C'è una sorpresa ...
                        MerlinRequest = Merlino.Play("Alert")
                        MerlinRequest = Merlino.Speak("sento un sinistro sbattere d'ali ...")
                        ' Peedy.Wait(MerlinRequest) holds Peedy's queue until Merlin's line has
                        ' finished, and Merlino.Wait(PeedyRequest) does the reverse. This way the
                        ' two characters take turns instead of acting at once.
                        Peedy.Wait(MerlinRequest)
                        PeedyRequest = Peedy.MoveTo(150, 150)
                        PeedyRequest = Peedy.Show()
                        Merlino.Wait(PeedyRequest)
                        MerlinRequest = Merlino.Speak("cerchi qualcuno, pappagallo ?")
                        Peedy.Wait(MerlinRequest)
                        PeedyRequest = Peedy.Speak("Caro mago, sono venuto a darti una mano per solennizzare il momento")
                        PeedyRequest = Peedy.Play("Announce")
                        PeedyRequest = Peedy.Speak("Signore e signori ...")
                        Merlino.Wait(PeedyRequest)
                        MerlinRequest = Merlino.Play("Sad")
                        MerlinRequest = Merlino.Speak("fatti da parte, alla solennità ci penso io ...")
                        MerlinRequest = Merlino.Play("Announce")
                        MerlinRequest = Merlino.Speak(consegna)

                        Peedy.Wait(MerlinRequest)
                        PeedyRequest = Peedy.Think("Questa volta sul diploma ci finisco io ...")
                        PeedyRequest = Peedy.Play("Wave")
                        PeedyRequest = Peedy.Think(" ... a tra poco, Merlino")
                        PeedyRequest = Peedy.Hide
                        Merlino.Wait(PeedyRequest)

                        ' The \mrk=10\ tag raises the Bookmark event with ID 10 when it is
                        ' reached, so the diploma form appears only after the speech before it.
                        MerlinRequest = Merlino.Speak("ora passiamo al documento ...\mrk=10\")
                    ElseIf contaerr = 0 AndAlso errore > 0 Then

                        Merlino.Play("LookRightReturn")
                        Merlino.Speak("La stoffa per il vestito di Arlecchino è impeccabile")

                        Merlino.Speak(" Hai completato il lavoro in " & min & " minuti e " & sec & " secondi!")


                        Merlino.Speak("hai avuto solo qualche esitazione ...|con qualche mossa affrettata ...")
                        Merlino.Speak("Arlecchino ti sarà riconoscente")


                    ElseIf contaerr > 0 Then
                        Merlino.Speak(" Hai completato il vestito di Arlecchino in " & min & " minuti e " & sec & " secondi!")
                        Merlino.Speak("peccato per qualche toppa ...")
                        Merlino.Speak("Arlecchino sarà ugualmente contento...")
                    End If

                End If
        End Select

        ' esatto runs again here, after the commentary above, so on a mismatch it raises errore
        ' once more. Tile 0 is stored as False because esatto never returns True for it.
        correct(NewDispo) = esatto()        'Setta la correttezza di questa assegnazione
    End Sub
    ''' <summary>
    ''' Merlin's thoughts in thought balloons, queued in order; shown at tile 11 instead of a check.
    ''' </summary>
    Private Sub MerlinoSogna()
        Merlino.Play("LookRight")
        Merlino.Think("sta venendo fuori un bel pezzo di stoffa")
        Merlino.Play("Think")
        Merlino.Think("... chissà che in un prossimo gioco non si faccia un vestito nuovo anche per me")
        Merlino.Play("LookDownReturn")
        Merlino.Think("... ne avrei bisogno!")
        Merlino.Play("Pleased")
        Merlino.Play("Announce")
        Merlino.Think("Il nuovo vestito di Mago Merlino!")
        Merlino.Play("Sad")
        Merlino.Think("purché non sia come il nuovo vestito dell'Imperatore ...")
        Merlino.Play("Process")
    End Sub


    ''' <summary>
    ''' Returns True when the current tile's right colour equals the bottom colour of tile n - 5,
    ''' the tile above the next one. For example, for n = 8, if Num(8, 3) and Num(3, 1) are both 2,
    ''' tile 9 would need colour 2 on its top and on its left. Only slots with both a next tile in
    ''' the row and a tile above it are tested.
    ''' </summary>
    Private Function rischio() As Boolean 'Controlla col destro
        'l'inserimento dei pezzi
        'RITORNASE E' IN RISCHIO

        Dim Blocco As Boolean = False

        Select Case NewDispo
            Case 6, 7, 8, 9, 10, 12, 13, 14, 15, 16, 18, 19, 20, 21, 22 'Verifica se ho:
                If Num(NewDispo, 3) = Num(NewDispo - 5, 1) Then
                    Blocco = True
                Else
                    'Non abbiamo fatto errori 
                End If
        End Select

        rischio = Blocco
    End Function
    ''' <summary>
    ''' Returns True when the current tile touches matching colours: its left against the left
    ''' neighbour's right, its top against the bottom of the tile above, or both, depending on
    ''' position. errore is raised first and lowered only on a match, so each call on a mismatch
    ''' leaves it one higher. For tile 0, errore is left unchanged and False is returned.
    ''' </summary>
    Private Function esatto() As Boolean
        'Ritorna vero quando abbiamo fatto giusto
        'definitiva 
        Dim assegnato As Boolean = False
        errore += 1
        Select Case NewDispo
            Case 0
                'Il primo è sempre esatto
                errore -= 1
            Case 1, 2, 3, 4, 5  ' --> Controlla i primi con "3"
                ' First row: only the left colour is compared; for example, tile 3 fits when
                ' Num(3, 2) = Num(2, 3).
                If Num(NewDispo, 2) = Num(NewDispo - 1, 3) Then
                    errore -= 1
                    assegnato = True
                Else
                    'Non abbiamo fatto errori 
                End If
            Case 6, 12, 18  ' --> Elementi con "2"
                ' Row starts: only the top colour is compared, against the bottom colour of the
                ' tile above.
                If Num(NewDispo, 0) = Num(NewDispo - 6, 1) Then
                    assegnato = True
                    errore -= 1
                Else
                    'Non abbiamo fatto errori 
                End If
            Case 7, 8, 9, 10, 11, 13, 14, 15, 16, 17, 19, 20, 21, 22, 23    ' --> operazione "1"
                ' Interior tiles need both matches; for example, tile 8 compares Num(8, 2) with
                ' Num(7, 3) and Num(8, 0) with Num(2, 1).
                If Num(NewDispo, 2) = Num(NewDispo - 1, 3) AndAlso Num(NewDispo, 0) = Num(NewDispo - 6, 1) Then
                    errore -= 1
                    assegnato = True
                Else
                    'Non abbiamo fatto errori 
                End If
        End Select

        esatto = assegnato
    End Function
    ''' <summary>
    ''' Assign button: paints and checks the tile, moves to the next slot and draws its tile. After
    ''' slot 23 there is no next tile, so the button is disabled and Timer1 stops on its next tick.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Assegna()      'Richiama la subroutine 
        'Nuovo dispositivo
        NewDispo += 1
        If NewDispo <= 23 Then
            DaiPezzo()
        Else
            Button4.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Quarter turn, using column 4 as the temporary: right goes to top, bottom to right, left to
    ''' bottom and top to left. For example, top 0, bottom 1, left 2, right 3 becomes top 3, bottom
    ''' 2, left 0, right 1.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Width As Integer = PicMain.Width
        Dim Height As Integer = PicMain.Height
        Dim NewGraph As System.Drawing.Graphics

        'Controlla se abbiamo per le mani o nella rappresentazione
        NewGraph = PicMain.CreateGraphics
        NewGraph.Clear(System.Drawing.Color.Transparent)

        Num(NewDispo, 4) = Num(NewDispo, 0)
        Num(NewDispo, 0) = Num(NewDispo, 3)
        Num(NewDispo, 3) = Num(NewDispo, 1)
        Num(NewDispo, 1) = Num(NewDispo, 2)
        Num(NewDispo, 2) = Num(NewDispo, 4)

        alto.daiShape(PicMain, 0, 0, Width, 0, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 0))))
        basso.daiShape(PicMain, 0, Height, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 1))))
        sinistro.daiShape(PicMain, 0, 0, 0, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 2))))
        destro.daiShape(PicMain, Width, 0, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 3))))
    End Sub
    ''' <summary>
    ''' Swaps only the top and right colours; bottom and left stay in place.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim Width As Integer = PicMain.Width
        Dim Height As Integer = PicMain.Height
        Dim NewGraph As System.Drawing.Graphics

        'Controlla se abbiamo per le mani o nella rappresentazione
        NewGraph = PicMain.CreateGraphics
        NewGraph.Clear(System.Drawing.Color.Transparent)

        Num(NewDispo, 4) = Num(NewDispo, 0)
        Num(NewDispo, 0) = Num(NewDispo, 3)
        Num(NewDispo, 3) = Num(NewDispo, 4)

        alto.daiShape(PicMain, 0, 0, Width, 0, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 0))))
        basso.daiShape(PicMain, 0, Height, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 1))))
        sinistro.daiShape(PicMain, 0, 0, 0, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 2))))
        destro.daiShape(PicMain, Width, 0, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 3))))
    End Sub
    ''' <summary>
    ''' Swaps the left and right colours, a mirror across the vertical axis.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim Width As Integer = PicMain.Width
        Dim Height As Integer = PicMain.Height
        Dim NewGraph As System.Drawing.Graphics

        'Controlla se abbiamo per le mani o nella rappresentazione
        NewGraph = PicMain.CreateGraphics
        NewGraph.Clear(System.Drawing.Color.Transparent)

        Num(NewDispo, 4) = Num(NewDispo, 3)
        Num(NewDispo, 3) = Num(NewDispo, 2)
        Num(NewDispo, 2) = Num(NewDispo, 4)

        alto.daiShape(PicMain, 0, 0, Width, 0, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 0))))
        basso.daiShape(PicMain, 0, Height, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 1))))
        sinistro.daiShape(PicMain, 0, 0, 0, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 2))))
        destro.daiShape(PicMain, Width, 0, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 3))))
    End Sub
    ''' <summary>
    ''' Swaps the top and bottom colours, a mirror across the horizontal axis.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Dim Width As Integer = PicMain.Width
        Dim Height As Integer = PicMain.Height
        Dim NewGraph As System.Drawing.Graphics

        'Controlla se abbiamo per le mani o nella rappresentazione
        NewGraph = PicMain.CreateGraphics
        NewGraph.Clear(System.Drawing.Color.Transparent)

        Num(NewDispo, 4) = Num(NewDispo, 0)
        Num(NewDispo, 0) = Num(NewDispo, 1)
        Num(NewDispo, 1) = Num(NewDispo, 4)

        alto.daiShape(PicMain, 0, 0, Width, 0, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 0))))
        basso.daiShape(PicMain, 0, Height, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 1))))
        sinistro.daiShape(PicMain, 0, 0, 0, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 2))))
        destro.daiShape(PicMain, Width, 0, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 3))))
    End Sub
    ''' <summary>
    ''' Swaps top with bottom and then left with right, reusing column 4 for both swaps; the result
    ''' is a half turn of the tile.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Width As Integer = PicMain.Width
        Dim Height As Integer = PicMain.Height
        Dim NewGraph As System.Drawing.Graphics

        'Controlla se abbiamo per le mani o nella rappresentazione
        NewGraph = PicMain.CreateGraphics
        NewGraph.Clear(System.Drawing.Color.Transparent)

        'Lavoriamo abbinati: basta un raggruppamento
        'Permuto prima
        Num(NewDispo, 4) = Num(NewDispo, 0)
        Num(NewDispo, 0) = Num(NewDispo, 1)
        Num(NewDispo, 1) = Num(NewDispo, 4)

        Num(NewDispo, 4) = Num(NewDispo, 3)
        Num(NewDispo, 3) = Num(NewDispo, 2)
        Num(NewDispo, 2) = Num(NewDispo, 4)


        'Appunto anche a sinistra e ruota al contrario
        alto.daiShape(PicMain, 0, 0, Width, 0, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 0))))
        basso.daiShape(PicMain, 0, Height, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 1))))
        sinistro.daiShape(PicMain, 0, 0, 0, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 2))))
        destro.daiShape(PicMain, Width, 0, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 3))))
    End Sub
    ''' <summary>
    ''' Creates the 24 cells as PictureBoxes in four rows of six and adds them to the form, with
    ''' cell index k = (i - 1) * 6 + (j - 1), the numbering the matching rules rely on. Cell height
    ''' is a sixth of the primary screen height and the width is two thirds of that. On a 1080-pixel
    ''' screen this gives Height 180 and Width 120, column j at Left 120 * j - 80 (40, 160, 280 and
    ''' so on) and row i at Top 180 * (i - 1), so the cells touch without gaps.
    ''' </summary>
    Private Sub DaiCanvas()
        ' CICLOMANIA PURA
        Dim i, j, k As Integer
        Dim Width, Height As Integer
        Dim Height2 As Integer

        k = 0
        'Facciamo lo schema:
        Height = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / 6 ' Altezza
        Height2 = Height / 3 * 2
        Width = Height2
        Me.ResizeRedraw = True  'Permette di ridimensionare con le finestre
        For i = 1 To 4  'Linee
            For j = 1 To 6
                Pic(k) = New PictureBox()
                With Pic(k)
                    .Width = Width
                    .Height = Height
                    .BorderStyle = BorderStyle.None
                    .Left = .Width * j - ((Width * 2) / 3)
                    .Top = (.Height * i - Height)
                    .CreateControl()
                End With
                Me.Controls.Add(Pic(k))
                ' This Graphics serves only to clear the new cell and is disposed at once.
                Graphic(k) = Pic(k).CreateGraphics()
                Graphic(k).Clear(System.Drawing.Color.Transparent)
                Graphic(k).Dispose()
                k += 1

            Next j
        Next i
    End Sub
    ''' <summary>
    ''' Each tick clears the cell about to be filled and draws MyRec's marker in it; once all 24
    ''' slots are past, the timer switches itself off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If NewDispo <= 23 Then
            Dim Netgraph As System.Drawing.Graphics

            Netgraph = Pic(NewDispo).CreateGraphics
            Netgraph.Clear(System.Drawing.Color.Transparent)
            Netgraph.Dispose()
            MyRec.DaiRect(Pic(NewDispo))
        Else
            Timer1.Enabled = False
        End If
    End Sub
    'Tentativo di interscambio
    'Si tocca quindi l'impostazione iniziale
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Quarter turn the other way: left goes to top, bottom to left, right to bottom and top to
        ' right. For example, top 0, bottom 1, left 2, right 3 becomes top 2, bottom 3, left 1,
        ' right 0.
        Dim Width As Integer = PicMain.Width
        Dim Height As Integer = PicMain.Height
        Dim NewGraph As System.Drawing.Graphics

        'Controlla se abbiamo per le mani o nella rappresentazione
        NewGraph = PicMain.CreateGraphics
        NewGraph.Clear(System.Drawing.Color.Transparent)

        Num(NewDispo, 4) = Num(NewDispo, 0)
        Num(NewDispo, 0) = Num(NewDispo, 2)
        Num(NewDispo, 2) = Num(NewDispo, 1)
        Num(NewDispo, 1) = Num(NewDispo, 3)
        Num(NewDispo, 3) = Num(NewDispo, 4)

        alto.daiShape(PicMain, 0, 0, Width, 0, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 0))))
        basso.daiShape(PicMain, 0, Height, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 1))))
        sinistro.daiShape(PicMain, 0, 0, 0, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 2))))
        destro.daiShape(PicMain, Width, 0, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 3))))
    End Sub
    ''' <summary>
    ''' Generates and assigns every slot in turn, so Assegna's checks and commentary run for each
    ''' tile; NewDispo is left at 23.
    ''' </summary>
    Private Sub Riempi()
        Dim i As Integer
        For i = 0 To 23
            NewDispo = i
            DaiPezzo()
            Assegna()
        Next i

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Nuovo()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Riempi()               'Riempie cliccando
    End Sub


    ''' <summary>
    ''' Step back: moves to the previous slot, re-enables assigning, clears that cell and loads the
    ''' tile's stored colours back into the preview, so the player can rearrange and reassign it. At
    ''' slot 0 nothing happens.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim Width As Integer = PicMain.Width
        Dim Height As Integer = PicMain.Height
        Dim NewGraph As System.Drawing.Graphics


        'Visualizzazione dei dati del vettore lì dove stiamo lavorando:
        If NewDispo > 0 Then
            NewDispo = NewDispo - 1
            Button4.Enabled = True
            NewGraph = Pic(NewDispo).CreateGraphics
            NewGraph.Clear(System.Drawing.Color.Transparent)
            alto.daiShape(PicMain, 0, 0, Width, 0, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 0))))
            basso.daiShape(PicMain, 0, Height, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 1))))
            sinistro.daiShape(PicMain, 0, 0, 0, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 2))))
            destro.daiShape(PicMain, Width, 0, Width, Height, Width \ 2, Height \ 2, System.Drawing.Color.FromName(Colore(Num(NewDispo, 3))))
        End If
    End Sub

    'Menu item
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'Creo una nuova pic e riesumo la vecchia

        Dim i As Integer
        ' Disposes the current cells before Nuovo builds a new set with DaiCanvas, so a new game
        ' does not stack controls on the form.
        For i = 0 To 23
            Me.Pic(i).Dispose()
        Next i

        ' Clears Merlin's queue so the new-game lines play at once.
        Merlino.StopAll()
        Nuovo()
        Merlino.Play("GestureRight")
        Merlino.Speak("Via con la nuova partita!")
        Merlino.Play("GestureLeft")
        Merlino.Speak("Scegli il primo pezzo")
        Merlino.Play("RestPose")
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        'Mostra l'albo dei vincitori
        Dim MyFrame2 As New albo
        ' Shows the record form modally; MenuItem7 opens the same form without blocking.
        MyFrame2.ShowDialog()

    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        For i = 0 To 23
            Pic(i) = Nothing
        Next i
    End Sub
    ''' <summary>
    ''' End stops the program immediately.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        End
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Opens the readme page in the working folder with the program the system associates with
        ' it.
        System.Diagnostics.Process.Start("./leggimi.htm")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub


    ''' <summary>
    ''' Sign-in button: requires a gender choice and a non-empty name, and rewrites name and surname
    ''' with a capital initial and the rest in lower case, so " mARIO" becomes "Mario". It then
    ''' starts the short or the full introduction, depending on the answer to the rules question.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        If RadioButton1.Checked = False And RadioButton2.Checked = False Then
            Merlino.Speak("Non ho capito se sei maschio o femmina")
        ElseIf TextNome.Text = "" Then
            Merlino.Speak("Mi vuoi dire gentilemente come ti chiami")
        Else
            Nome = TextNome.Text.TrimStart
            ' The text may be only spaces, so TrimStart can leave an empty string; this length
            ' check keeps Substring from failing on it.
            If Nome.Length > 0 Then
                Nome = Nome.Substring(0, 1).ToUpper & Nome.Substring(1, Nome.Length - 1).ToLower
            End If
            Cognome = TextCognome.Text.TrimStart
            If Cognome.Length > 0 Then
                Cognome = Cognome.Substring(0, 1).ToUpper & Cognome.Substring(1, Cognome.Length - 1).ToLower
            End If
            If RadioButton1.Checked = True Then
                Maschio = True
                Merlino.Speak("avevo uno zio che si chiamava " & Nome)
                Merlino.Speak("anche lui mago di professione")
            ElseIf RadioButton2.Checked = True Then

                Merlino.Play("RestPose")
                Merlino.Speak("avevo una zia che si chiamava " & Nome)
                Merlino.Speak("sapeva fare certe torte di mele ...|era una brava sarta e mi ha cucito questo abito ...")
                Maschio = False
            End If
            ' Hides the sign-in panel once the player is accepted.
            Panel1.Visible = False

            Select Case MsgBox("Conosci le regole del gioco?", MsgBoxStyle.YesNo)
                Case MsgBoxResult.Yes
                    MerlinIntro2()
                Case MsgBoxResult.No
                    MerlinIntro()
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Raised when Merlin reaches the \mrk=10\ tag in the perfect ending; other IDs are ignored.
    ''' </summary>
    Private Sub Agent1_Bookmark(ByVal BookmarkID As Integer) Handles Agent1.Bookmark
        If BookmarkID = 10 Then
            Dim MyFrame2 As New diploma()
            MyFrame2.Show()
        End If
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Opens the diploma form directly, without finishing a game.
        Dim MyFrame2 As New diploma()
        MyFrame2.Show()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim MyFrame2 As New albo
        MyFrame2.Show()
    End Sub
End Class
