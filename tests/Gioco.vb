<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the game as the program joins it: Form1 created and shown as Main does, its Private
''' handlers and fields reached by reflection, the Agent characters' lines read from standard output.
''' </summary>
Public Module Gioco
    Public Uscita As IO.StringWriter
    Private Const Nascosti As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Started by the exit test as a process of its own, since MenuItem3 ends the program that runs it.
    ''' </summary>
    Public Sub Main()
        Dim f As New Form1
        f.Show()
        Chiama(f, "MenuItem3_Click")
        Environment.Exit(3)
    End Sub

    Public Function Avvia() As Form1
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Uscita = New IO.StringWriter
        Console.SetOut(Uscita)
        Dim f As New Form1 With {.StartPosition = FormStartPosition.Manual}
        f.Show()
        Attendi(100)
        Return f
    End Function

    Public Sub Attendi(ByVal ms As Integer)
        Dim fine As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < fine
    End Sub

    Public Sub Chiama(ByVal o As Object, ByVal nome As String)
        o.GetType().GetMethod(nome, Nascosti).Invoke(o, New Object() {o, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' A field, or a WithEvents field, which Visual Basic makes a property.
    ''' </summary>
    Public Function Campo(ByVal o As Object, ByVal nome As String) As Object
        Dim c As FieldInfo = o.GetType().GetField(nome, Nascosti)
        If c Is Nothing Then Return o.GetType().GetProperty(nome, Nascosti).GetValue(o)
        Return c.GetValue(o)
    End Function

    ''' <summary>
    ''' Answers the dialogs that the calls after it open: the forms that are not open now get the
    ''' answer, or are closed when it is None, and are listed in what it returns.
    ''' </summary>
    Public Function Rispondi(ByVal risposta As DialogResult) As List(Of Form)
        Dim aperte As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList
        Dim visti As New List(Of Form)
        Dim t As New Timer With {.Interval = 500}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form).Except(aperte).ToList
                                   visti.Add(d)
                                   If risposta = DialogResult.None Then d.Close() Else d.DialogResult = risposta
                               Next
                               If visti.Count > 0 Then t.Dispose()
                           End Sub
        t.Start()
        Return visti
    End Function

    ''' <summary>
    ''' Arranges the piece in hand as a careful player does: its left and top match the neighbours,
    ''' and its right differs from the bottom of the piece above the next cell.
    ''' </summary>
    Public Sub Sistema(ByVal f As Form1)
        Dim num = DirectCast(Campo(f, "Num"), Integer(,))
        Dim n = CInt(Campo(f, "NewDispo"))
        Dim c() As Integer = {num(n, 0), num(n, 1), num(n, 2), num(n, 3)}
        For a = 0 To 3
            For b = 0 To 3
                For s = 0 To 3
                    Dim d = 6 - a - b - s
                    If a = b OrElse a = s OrElse b = s Then Continue For
                    If (n Mod 6 = 0 OrElse c(s) = num(n - 1, 3)) AndAlso (n < 6 OrElse c(a) = num(n - 6, 1)) AndAlso
                       (n < 6 OrElse n Mod 6 = 5 OrElse c(d) <> num(n - 5, 1)) Then
                        num(n, 0) = c(a) : num(n, 1) = c(b) : num(n, 2) = c(s) : num(n, 3) = c(d)
                        Return
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Takes the first piece when none is in hand, then arranges and assigns pieces up to cell fino.
    ''' </summary>
    Public Sub Gioca(ByVal f As Form1, ByVal fino As Integer)
        If CInt(Campo(f, "NewDispo")) = 0 Then Chiama(f, "Button2_Click")
        Do While CInt(Campo(f, "NewDispo")) <= fino
            Sistema(f)
            Chiama(f, "Button4_Click")
        Loop
    End Sub
End Module
