' Collects geometry objects for a debug overlay, paints them on request, and lets code pause at
' chosen steps until Space is pressed. AddDebug stores each object in DB_OL and its DB_Tag style
' in DB_OT at the same index. DB_Paint walks both lists together and dispatches on the exact
' runtime type, and ClearDebug empties them and resets the counters. Debugstep redraws the screen
' before waiting, so the overlay is visible while paused.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.Reflection
Namespace Calleza
Module Modul_Paint_Debug



#Region "Allgemeines"
    Public DB_CNT As Int32 = 0
    Public DebugFlag As Boolean = False
    Private DB_OL As New List(Of Object)
    Private DB_OT As New List(Of DB_Tag)
    ''' <summary>
    ''' Debugstep returns at once until the counter, raised on each call, reaches Debug_Step_Limit.
    ''' </summary>
    Public Debug_Step_Counter As Int32 = 0
    Public Debug_Step_Limit As Int32 = 1
#End Region


    Public Sub ClearDebug()
        DB_CNT = 0

        DebugFlag = False


        DB_OL.Clear()
        DB_OT.Clear()
        Debugging.Write("DBC", "", "", "", "", "", "", "", "", "", "", "")
    End Sub



    ''' <summary>
    ''' An omitted Farbe arrives as an empty Color and is turned into CornflowerBlue by DB_Tag.
    ''' </summary>
    Public Sub AddDebug(ByVal V As Object,
                       Optional ByVal Farbe As Color = Nothing,
                       Optional ByVal Breite As Integer = 5,
                       Optional ByVal Str As String = "")

        DB_OL.Add(V)
        DB_OT.Add(New DB_Tag(Farbe, Breite, Str))

    End Sub


    '#################################################################################################################################################################################
    'Paint
    '#################################################################################################################################################################################


    Public Sub DB_Paint(ByVal G As Graphics)

        Dim I As Int32


        ' Draws each collected object with the tag stored at the same index. Arrays and lists are
        ' drawn element by element, all with that one tag.
        For I = 0 To DB_OL.Count - 1


            ' Types are compared for equality, so a subclass of a listed type falls through to the
            ' unknown-type message instead of being drawn.
            Dim T = DB_OL(I).GetType

            If T = GetType(Point4D) Then
                _Punkt.DB_Paint(DB_OL(I), G, DB_OT(I))
            ElseIf T = GetType(Point2D) Then
                Point_XY.DB_Paint(DB_OL(I), G, DB_OT(I))
            ElseIf T = GetType(Segment2) Then
                _Linie.DB_Paint(DB_OL(I), G, DB_OT(I))

            ElseIf T = GetType(PathSegment) Then
                DirectCast(DB_OL(I), PathSegment).DB_Paint(G, DB_OT(I))
            ElseIf T = GetType(Contour2) Then
                DirectCast(DB_OL(I), Contour2).DB_Paint(G, DB_OT(I))
            ElseIf T = GetType(Contour) Then
                DirectCast(DB_OL(I), Contour).DB_Paint(G, DB_OT(I))
            ElseIf T = GetType(SpatialIndex) Then
                DirectCast(DB_OL(I), SpatialIndex).Paint(G)

            ElseIf T = GetType(Segment2()) Then
                Dim A = DirectCast(DB_OL(I), Segment2())
                For Each L As Segment2 In A
                    _Linie.DB_Paint(L, G, DB_OT(I))
                Next

            ElseIf T = GetType(List(Of PathSegment)) Then
                For Each L As PathSegment In DirectCast(DB_OL(I), List(Of PathSegment))
                    L.DB_Paint(G, DB_OT(I))
                Next

            ElseIf T = GetType(List(Of Point2D)) Then
                For Each L As Point2D In DirectCast(DB_OL(I), List(Of Point2D))
                    Point_XY.DB_Paint(L, G, DB_OT(I))
                Next

            Else
                Debugging.Write("DB_Paint type unknown:", DB_OL(I).GetType.ToString, "", "", "", "", "", "", "", "", "", "")
            End If
        Next

    End Sub

    Public Sub Debugstep(Optional ByVal Force_Stop As Boolean = False)

        Dim Limit_Before As Int32

        ' With the defaults (counter 0, limit 1), the first call already stops. Force_Stop stops
        ' regardless of the count.
        If IntHelper.Pre_Inc(Debug_Step_Counter, 1) < Debug_Step_Limit AndAlso Not Force_Stop Then Exit Sub


        modul_paint.Screen.Suppress = False
        Neuzeichnen(RenderQuality.Normal, "")


        Limit_Before = Debug_Step_Limit

        Do
            DoEvents_Sleep(10)

            ' After a Space press, the inner loop spins until the key is released, so one press
            ' advances one step. The limit then rises by 1 and always differs from Limit_Before,
            ' so the wait ends and the next call stops again.
            If m_Tastatur.KEY_P(Keys.Space, True, False) Then
                Do
                Loop While m_Tastatur.KEY_P(Keys.Space, True, False)

                Debug_Step_Limit += 1
                If Limit_Before <> Debug_Step_Limit Then Exit Do

            End If
        Loop

    End Sub


End Module

Public Class DB_Tag

    Public Farbe As Drawing.Color = Nothing
    Public Breite As Int32 = 1
    Public Str As String = ""

    Public Sub New(ByVal Farbe As Color,
                   ByVal Breite As Int32,
                   ByVal Str As String)

        ' A default Color compares equal to Nothing, so callers that pass no colour get
        ' CornflowerBlue.
        If Farbe = Nothing Then Farbe = Color.CornflowerBlue
        Me.Farbe = Farbe
        Me.Breite = Breite
        Me.Str = Str

    End Sub

    ''' <summary>
    ''' Each call creates a new Pen, and Brush below creates a new SolidBrush; the caller must
    ''' dispose it.
    ''' </summary>
    Public Function Pen() As Pen
        Return New Pen(Farbe, Breite)
    End Function

    Public Function Brush() As Brush
        Return New SolidBrush(Farbe)
    End Function
End Class

Public Module EVID
    Public Event_Counter As Int32 = 1
End Module

End Namespace
