' Small stateless helpers for type checks, timer restarts, squared distances, Graphics quality
' presets, a running-maximum tracker, single-byte serial writes, dictionary lookups, bit tests and
' mouse-button checks. They can be called in any order.
Imports System.Drawing.Drawing2D

Namespace Calleza
Module Sonstige
Public Function Is_One_Of(T As Type, Items() As Type) As Boolean
    Return Items.Contains(T)
End Function
''' <summary>
''' Stopping before setting the interval makes the countdown start over from zero with the new
''' interval.
''' </summary>
<Runtime.CompilerServices.Extension> Public Sub Reset(T As Timer, I As Integer)
    T.Stop()
    T.Interval = I
    T.Start()
End Sub
''' <summary>
''' Compares squares so no square root is needed; (0,0) to (3,4) gives 25.
''' </summary>
Public Function SquaredDistance(P As Point, Q As Point) As Integer
    Return (P.X - Q.X) * (P.X - Q.X) + (P.Y - Q.Y) * (P.Y - Q.Y)
End Function
Public Function SquaredDistance(P As PointF, Q As PointF) As Double
    Return (P.X - Q.X) * (P.X - Q.X) + (P.Y - Q.Y) * (P.Y - Q.Y)
End Function
<Runtime.CompilerServices.Extension> Public Sub Make_HQ(ByRef G As Graphics)
    With G
        .InterpolationMode = InterpolationMode.HighQualityBicubic
        .CompositingQuality = CompositingQuality.HighQuality
        .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
    End With
End Sub
''' <summary>
''' Trades image quality for drawing speed, but keeps the same ClearType text hint as Make_HQ.
''' </summary>
Public Sub Make_LQ(ByRef G As Graphics)
    With G
        .InterpolationMode = InterpolationMode.Low
        .CompositingQuality = CompositingQuality.HighSpeed
        .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
    End With
End Sub
<Runtime.CompilerServices.Extension> Public Sub SetIfHigher(ByRef I As MachiningItem, V As Double, ByRef M As Double, S As MachiningItem)
    If V > M Then
        M = V
        I = S
    End If
End Sub
Public Sub Write_Byte(P As IO.Ports.SerialPort, B As Byte)
    Dim F As Byte() = {B}
    P.Write(F, 0, 1)
End Sub
''' <summary>
''' A missing key returns Def and adds no entry.
''' </summary>
Public Function GetValueOrDefault(L As Dictionary(Of String, Double), Key As String, Optional Def As Double = 0) As Double
    If L.ContainsKey(Key) Then
        Return L(Key)
    Else
        Return Def
    End If
End Function
''' <summary>
''' True when V shares any set bit with the mask Konstanten.B_64(B); IsBitClear returns the
''' opposite.
''' </summary>
Public Function B_SET(V As IntPtr, B As Byte) As Boolean
    Return (V.ToInt64() And CLng(Konstanten.B_64(B))) <> 0
End Function
Public Function IsBitClear(V As IntPtr, B As Byte) As Boolean
    Return Not ((V.ToInt64() And CLng(Konstanten.B_64(B))) <> 0)
End Function
Public Function IsLeftButton(V As MouseEventArgs) As Boolean
    Return V.Button = MouseButtons.Left
End Function
Public Function IsMiddleButton(V As MouseEventArgs) As Boolean
    Return V.Button = MouseButtons.Middle
End Function
Public Function IsRightButton(V As MouseEventArgs) As Boolean
    Return V.Button = MouseButtons.Right
End Function
Public Function IsNoButton(V As MouseEventArgs) As Boolean
    Return V.Button = MouseButtons.None
End Function
Public Function IsLeftButton(V As MouseButtons) As Boolean
    Return V = MouseButtons.Left
End Function
Public Function IsRightButton(V As MouseButtons) As Boolean
    Return V = MouseButtons.Right
End Function
''' <summary>
''' Uses half the width and height, measured from the rectangle's top-left corner and not offset by
''' its X and Y; a 100x50 rectangle gives (50, 25, 0, 0).
''' </summary>
Public Function Mitte(V As Rectangle) As _Punkt.Point4D
    Return New _Punkt.Point4D(V.Width / 2, V.Height / 2, 0, 0)
End Function
End Module
End Namespace
