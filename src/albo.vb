''' <summary>
''' The roll of winners: the lines that Form1.Assegna appends to the file albo for each flawless
''' game, oldest first. Before the first win the file does not exist, and the list stays empty.
''' </summary>
Public Class albo
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListBox1 As New System.Windows.Forms.ListBox

    Public Sub New()
        MyBase.New()
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me.ListBox1)
        Me.Text = "Albo dei vincitori"
    End Sub

    Private Sub albo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim filealbo As String = ".\albo"
        If IO.File.Exists(filealbo) Then
            Me.ListBox1.Items.AddRange(IO.File.ReadAllLines(filealbo))
        End If
    End Sub
End Class
