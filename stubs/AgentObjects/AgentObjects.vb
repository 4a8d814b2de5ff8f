' Stand-in for the Microsoft Agent control (the COM library AgentObjects) and its characters, which
' cannot be had here: no COM, no Agent server, no character files. It holds only the members that
' the game calls. Each Show, Hide, MoveTo, Play, Speak and Think writes one line to standard output,
' and a \mrk=N\ tag in spoken text raises the Bookmark event of the Agent that loaded the character,
' from the UI message loop once the speech has had its time, as the real control does.

Public Class Agent
    Public Event Bookmark(ByVal BookmarkID As Integer)
    Public Property Connected As Boolean
    Public ReadOnly Property Characters As New IAgentCtlCharacters(Me)

    Friend Sub RaiseBookmark(ByVal BookmarkID As Integer)
        RaiseEvent Bookmark(BookmarkID)
    End Sub
End Class

Public Class AgentClass
    Inherits Agent
End Class

Public Class IAgentCtlCharacters
    Private ReadOnly Owner As Agent
    Private ReadOnly Loaded As New Collections.Generic.Dictionary(Of String, IAgentCtlCharacterEx)

    Friend Sub New(ByVal Owner As Agent)
        Me.Owner = Owner
    End Sub

    ' The character file is not read: the art is missing.
    Public Sub Load(ByVal CharacterID As String, ByVal LoadKey As Object)
        Loaded(CharacterID) = New IAgentCtlCharacterEx(Owner, CharacterID)
    End Sub

    Default Public ReadOnly Property Item(ByVal CharacterID As String) As IAgentCtlCharacterEx
        Get
            Return Loaded(CharacterID)
        End Get
    End Property

    Public Function Character(ByVal CharacterID As String) As IAgentCtlCharacterEx
        Return Loaded(CharacterID)
    End Function
End Class

Public Class IAgentCtlRequest
End Class

Public Class IAgentCtlBalloonEx
    Public Property FontName As String
    Public Property FontSize As Integer
End Class

Public Class IAgentCtlCharacterEx
    Private ReadOnly Owner As Agent
    Private ReadOnly Name As String

    Public Property LanguageID As Integer
    Public ReadOnly Property Balloon As New IAgentCtlBalloonEx
    Public Property Width As Short = 128
    Public Property Height As Short = 128

    Friend Sub New(ByVal Owner As Agent, ByVal Name As String)
        Me.Owner = Owner
        Me.Name = Name
    End Sub

    Private Function Dice(ByVal Azione As String) As IAgentCtlRequest
        Console.WriteLine(Name & " " & Azione)
        Return New IAgentCtlRequest
    End Function

    Public Function Show() As IAgentCtlRequest
        Return Dice("shows")
    End Function

    Public Function Hide() As IAgentCtlRequest
        Return Dice("hides")
    End Function

    Public Function MoveTo(ByVal x As Short, ByVal y As Short) As IAgentCtlRequest
        Return Dice("moves to " & x & ", " & y)
    End Function

    Public Function Play(ByVal Animation As String) As IAgentCtlRequest
        Return Dice("plays " & Animation)
    End Function

    Public Function Think(ByVal Text As String) As IAgentCtlRequest
        Return Dice("thinks: " & Text)
    End Function

    Public Function Speak(ByVal Text As String) As IAgentCtlRequest
        For Each Tag As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(Text, "\\mrk=(\d+)\\")
            Dim Segno As New System.Windows.Forms.Timer With {.Interval = 1000}
            Dim ID As Integer = CInt(Tag.Groups(1).Value)
            AddHandler Segno.Tick, Sub()
                                       Segno.Dispose()
                                       Owner.RaiseBookmark(ID)
                                   End Sub
            Segno.Start()
        Next
        Return Dice("says: " & Text)
    End Function

    ' Every request here ends as soon as it is made, so there is nothing to stop or wait for.
    Public Sub StopAll()
    End Sub

    Public Sub Wait(ByVal WaitForRequest As IAgentCtlRequest)
    End Sub
End Class
