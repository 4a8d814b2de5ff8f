' Shows a certificate for the pupil named in the shared module fields and can print it or show a
' print preview. On load it sets the gender-specific label text and loads two Agent characters,
' then queues Merlin's spoken intro. That speech ends with bookmark 30, and Agent1 raises it as a
' Bookmark event whose handler calls Conclusione to paint the name on the form. The PrintPage
' handler lays out the printed page, and the menu items open the preview, the print dialog, the
' albo form, or close the form.
Option Explicit On 
Option Strict On

Imports System.Drawing.Printing

Partial Public Class diploma
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()
        ' The name is read once, at construction, so Nome and Cognome must be set before this form
        ' is created. Only Conclusione rebuilds it afterwards.
        NomeStringa = Nome & " " & Cognome
        pdoc = New System.Drawing.Printing.PrintDocument
        InitializeComponent()

    End Sub

#End Region
    Private NomeStringa As String
    Private WithEvents pdoc As System.Drawing.Printing.PrintDocument
    Private WithEvents Agent1 As AgentObjects.Agent

#Region " variabili agenti "
    Dim Merlino As AgentObjects.IAgentCtlCharacterEx
    Const Personaggio As String = "Merlin"

    Dim Peedy As AgentObjects.IAgentCtlCharacterEx
    Dim Agent2 As AgentObjects.Agent
    Const Personaggio2 As String = "Peedy"

    Private Const BallonOn As Integer = 1
    Private Const SizeToText As Integer = 2
    Private Const AutoHide As Integer = 4
    Private Const AutoPace As Integer = 8

    Dim MerlinRequest As AgentObjects.IAgentCtlRequest
    Dim PeedyRequest As AgentObjects.IAgentCtlRequest
    Private Azione As Integer

#End Region

#Region " codice agente "
    Private Sub CaricaPersonaggio()

        Agent1 = New AgentObjects.AgentClass
        ' Each character is loaded from its .acs file under an ID string and then fetched back
        ' with that same ID.
        Agent1.Connected = True
        Agent1.Characters.Load(Personaggio, "Merlin.acs")
        Merlino = Agent1.Characters.Character(Personaggio)

        ' Peedy gets its own Agent instance and balloon settings, but nothing here shows or
        ' animates it.
        Agent2 = New AgentObjects.AgentClass
        Agent2.Connected = True
        Agent2.Characters.Load(Personaggio2, "Peedy.acs")
        Peedy = Agent2.Characters.Character(Personaggio2)

        With Merlino
            .LanguageID = &H410
            .Balloon.FontName = "Arial"
            .Balloon.FontSize = 10
            .Show()
            ' Intro runs right after Show. The Play, Think and Speak calls queue requests, so they
            ' run in order after this method returns.
            Intro()
        End With
        With Peedy
            .LanguageID = &H410
            .Balloon.FontName = "Arial"
            .Balloon.FontSize = 10
        End With

    End Sub

    Private Sub MerlinCenter()
        ' The position is measured from the bottom-right corner. For a form 800 wide and a
        ' character 128 wide, X = 800 - 153 = 647.
        Dim X As Short = CShort(Width - (Merlino.Width + 25))
        Dim Y As Short = CShort(Height - (Merlino.Height + 50))
        Merlino.MoveTo(X, Y)
    End Sub

    Private Sub Intro()
        Merlino.Play("LookLeft")
        Merlino.Play("Sad")
        Merlino.Think("questo pappagallo si ficca dappertutto  ...")
        Merlino.Play("Pleased")
        Merlino.Speak("Bene, " & Nome & ", ora il documento è ufficiale")
        MerlinRequest = Merlino.Speak("se vuoi puoi anche stamparlo")
        MerlinRequest = Merlino.Play("Explain")
        ' The speech tags add pauses and emphasis. \mrk=30\ makes Agent1 raise Bookmark with ID 30
        ' when speech reaches that point, which starts Conclusione.
        MerlinRequest = Merlino.Speak("\pau=500\andrà ad arricchire il tuo \pau=350\ " & "\emp\portfolio ..." & _
                                            "\mrk=30\")
        MerlinRequest = Merlino.Hide
    End Sub


#End Region
    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdoc.PrintPage
        ' The form's Graphics is used to measure the name text, and Clear also blanks the form's
        ' visible surface.
        Dim grafico As Graphics = Me.CreateGraphics
        grafico.Clear(Color.White)
        e.Graphics.DrawString("Diploma", New Font("Jokerman", 75, FontStyle.Italic), Brushes.Firebrick, 300, 70)

        If Maschio Then
            e.Graphics.DrawString("SI CERTIFICA CHE L'ALUNNO", New Font("Garamond", 22, FontStyle.Regular), Brushes.Blue, 300, 250)
        Else
            e.Graphics.DrawString("SI CERTIFICA CHE L'ALUNNA", New Font("Garamond", 22, FontStyle.Regular), Brushes.Blue, 300, 250)
        End If


        e.Graphics.DrawString("HA COMPLETATO IL VESTITO DI ARLECCHINO", New Font("Garamond", 24, FontStyle.Regular), Brushes.Blue, 180, 445)
        e.Graphics.DrawString("GLI\LE INSEGNANTI", New Font("Garamond", 14, FontStyle.Bold), Brushes.Black, 530, 570)
        ' "d/M/yyyy" prints the day and month without leading zeros.
        e.Graphics.DrawString(Format(Now, "d/M/yyyy"), New Font("Garamond", 14, FontStyle.Bold), Brushes.Black, 80, 600)

        ' The paths are relative to the current working directory, and Image.FromFile throws if a
        ' file is missing.
        e.Graphics.DrawImage(Image.FromFile("./images/Peedy.jpg"), New Rectangle(820, 120, 171, 138))
        e.Graphics.DrawImage(Image.FromFile("./images/arl1.jpg"), New Rectangle(50, 50, 200, 260))

        Dim myBrush As Brush = Brushes.Red
        Dim myBrushora As Brush = Brushes.Aqua

        Dim myfont As New Font("Garamond", 48, FontStyle.Regular)


        Dim ps As PageSettings = pdoc.DefaultPageSettings

        ' PaperSize is given in portrait terms, so w starts from the paper height. With Letter
        ' 850x1100 and 100 margins, w = 900 and h = 650. The landscape swap below turns them into
        ' 650 and 900, so h becomes the long, horizontal extent.
        Dim w As Integer = ps.PaperSize.Height - ps.Margins.Top - ps.Margins.Bottom
        Dim h As Integer = ps.PaperSize.Width - ps.Margins.Left - ps.Margins.Right
        Dim sx As Integer = ps.Margins.Left
        Dim sy As Integer = ps.Margins.Top

        ps = Nothing
        ' trasponiamo per l'orientamento orizzontale
        If pdoc.DefaultPageSettings.Landscape Then
            Dim sw As Integer = w
            w = h
            h = sw
        End If

        Dim x, y As Single
        Dim strSize As SizeF = grafico.MeasureString(NomeStringa, myfont)
        x = (h - strSize.Width) / 2
        ' The name is centred across h, and vertically within w plus 50. With the numbers above
        ' and a 400x70 string, x = 250 and y = 340.
        y = (w - strSize.Height) / 2 + 50

        ' Six red copies are drawn from (x-5, y+5) up to (x, y) to build a shadow, then the aqua
        ' text goes on top.
        For i As Integer = 5 To 0 Step -1
            e.Graphics.DrawString(NomeStringa, myfont, myBrush, x - i, y + i)
        Next

        e.Graphics.DrawString(NomeStringa, myfont, myBrushora, x, y)
        grafico.Dispose()

        e.HasMorePages = False

    End Sub

    Private Sub diploma_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Maschio Then
            Label2.Text = "SI CERTIFICA CHE L'ALUNNO"
        Else
            Label2.Text = "SI CERTIFICA CHE L'ALUNNA"
        End If
        CaricaPersonaggio()
        ' PrintPage reads Landscape to decide whether to swap w and h.
        pdoc.DefaultPageSettings.Landscape = True
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim PPDlg As New PrintPreviewDialog
        'assegna il Documento per la Stampa che sarà visualizzato

        Try
            PPDlg.Document = pdoc

            ' Preview runs PrintPage, so a missing printer or image surfaces here as the caught
            ' exception.
            PPDlg.ShowDialog()
        Catch err As Exception

            MessageBox.Show("An error occurred while trying to load the document for Print Preview. " & _
                            "Make sure you currently have access to a printer. A printer must be connected and accessible " & _
                            "for Print Preview to work.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        PPDlg.Dispose()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim mypj As New PrintDialog


        mypj.Document = pdoc


        ' The document prints only when the user confirms the dialog.
        If mypj.ShowDialog() = DialogResult.OK Then
            pdoc.Print()
        End If
        mypj.Dispose()

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Me.Close()
    End Sub


    Private Sub Agent1_Bookmark(ByVal BookmarkID As Integer) Handles Agent1.Bookmark
        ' Any bookmark ID other than 30 is ignored.
        Select Case BookmarkID
            Case 30
                Conclusione()

        End Select
    End Sub


    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim mioalbo As albo = New albo
        mioalbo.Show()
    End Sub

    Private Sub Conclusione()
        Dim grafico As Graphics = Me.CreateGraphics
        Dim myBrush As Brush = Brushes.Red
        Dim myBrushora As Brush = Brushes.Aqua


        Dim myfont As New Font("Garamond", 48, FontStyle.Regular)
        NomeStringa = Nome & " " & Cognome
        Dim strSize As SizeF = grafico.MeasureString(NomeStringa, myfont)
        Dim x, y As Single
        ' The name is centred on the form's outer Width and Height, which include the borders. It
        ' is drawn with CreateGraphics, so a repaint erases it.
        x = (Me.Width - strSize.Width) / 2
        y = (Me.Height - strSize.Height) / 2

        For i As Integer = 5 To 0 Step -1
            grafico.DrawString(NomeStringa, myfont, myBrush, x - i, y + i)
        Next

        grafico.DrawString(NomeStringa, myfont, myBrushora, x, y)
        grafico.Dispose()
    End Sub
End Class
