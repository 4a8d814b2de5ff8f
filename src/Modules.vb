' Keeps the pupil's name, surname and gender in module-level fields that every form can read. It
' also offers helpers that draw straight onto a PictureBox: an inset rectangle border, and a
' triangle filled with a chosen colour and outlined in black. A small timer class measures the
' time between two calls.
Option Explicit On 
Option Strict On

Module Module1

    ''' <summary>
    ''' Nome defaults to "Anonimo", so text built from it still has a name when none was entered.
    ''' Cognome starts as Nothing, which the &amp; operator treats as an empty string.
    ''' </summary>
    Public Nome As String = "Anonimo"
    Public Cognome As String
    Public Maschio As Boolean

End Module

Public Class Rettangolo
    Protected myGraphics As Graphics
    Protected m_Pen As New Pen(Color.Black)
    Public Sub DaiRect(ByVal MyCanv As PictureBox)
        ' The border is inset 5 pixels on every side. For a 200x100 canvas the rectangle starts at
        ' (5,5) and is 190x90, so it ends 5 pixels from the right and bottom edges.
        Dim r As Rectangle = New Rectangle(5, 5, MyCanv.Width - 10, MyCanv.Height - 10)
        ' CreateGraphics paints on the control's current surface only, so the shape disappears the
        ' next time the control repaints.
        myGraphics = MyCanv.CreateGraphics
        myGraphics.DrawRectangle(m_Pen, r)
        myGraphics.Dispose()
    End Sub
End Class

Public Class Triangolo

    Protected m_Pen As New Pen(Color.Black)
    Protected m_Brush As Brush
    Protected myGraphics As Graphics
    ''' <summary>
    ''' The three vertices are kept in one array that is reused and overwritten on every call.
    ''' </summary>
    Protected PtArray() As PointF = New PointF(2) {}

    Public Sub daiShape(ByVal MyCanv As PictureBox, _
            ByVal X1 As Integer, ByVal Y1 As Integer, _
            ByVal X2 As Integer, ByVal Y2 As Integer, _
            ByVal x3 As Integer, ByVal Y3 As Integer, _
             ByVal colore As Color)

        ' A new brush is made for each call's colour and disposed at the end, while the black pen
        ' lives as long as the object.
        m_Brush = New SolidBrush(colore)
        PtArray(0) = New PointF(X1, Y1)
        PtArray(1) = New PointF(X2, Y2)
        PtArray(2) = New PointF(x3, Y3)
        myGraphics = MyCanv.CreateGraphics
        myGraphics.FillPolygon(m_Brush, PtArray)
        myGraphics.DrawPolygon(m_Pen, PtArray)
        myGraphics.Dispose()
        m_Brush.Dispose()


    End Sub
End Class

''' <summary>
''' The playing time from StartTimer to StopTimer, as whole minutes and the seconds left over:
''' 125 seconds give 2 and 5.
''' </summary>
Public Class DaiTempo
    Private Inizio As Date
    Private Durata As TimeSpan

    Public Sub StartTimer()
        Inizio = Now
    End Sub

    Public Sub StopTimer()
        ' StopTimer must follow StartTimer. Before StopTimer is called, Durata is zero, so both
        ' properties return 0.
        Durata = Now - Inizio
    End Sub

    Public ReadOnly Property Minuti As Integer
        Get
            Return CInt(Math.Floor(Durata.TotalMinutes))
        End Get
    End Property

    Public ReadOnly Property Secondi As Integer
        Get
            Return Durata.Seconds
        End Get
    End Property
End Class
