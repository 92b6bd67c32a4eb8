Namespace Calleza
''' <summary>
''' Tool changes: by hand at Pos_Man, or with the magazine (EN) whose place 1 is at Pos (machine
''' millimetres) and whose further places follow every Spacing mm along X (Location Back/Front) or
''' Y (Left/Right). A tool leaves a place sideways, XY_In_Out mm toward the machine's inside.
''' Tools are numbered from 1; Double.MinValue is "no tool".
''' </summary>
Public Class AtcController
    Public EN As Boolean
    Public Pos As New _Punkt.Point4D(Double.MinValue)
    Public Pos_Man As New _Punkt.Point4D(Double.MinValue)
    Public Pos_Man_EN As Boolean
    Public Socket_Count As Integer = 6
    Public Spacing As Double = 50
    Public Location As AtcDirection = AtcDirection.Back
    Public Z_Approach As Double = 20
    Public Z_Lift As Double = 40
    Public Z_Clear As Double = 60
    Public XY_In_Out As Double = 40
    ''' <summary>Outputs count from 1; 0 is none.</summary>
    Public Blow_OP As Integer
    Public Out_Release As Integer
    Public Clamp_Delay As Double = 0.5
    Public Cover_OP As Integer
    ''' <summary>Inputs count from 1; 0 is none. The input is on while the pressure is enough.</summary>
    Public Air_Pressure_In As Integer
    Public Air_Pressure_Min As Double
    ''' <summary>Tool 1 is the 3D probe, so the spindle must not start with it.</summary>
    Public T1_Is_Probe As Boolean

    Public Tool As Double = Double.MinValue
    Public Tool_Selected As Double = Double.MinValue
    Public Tool_Last_Length As Double = Double.MinValue
    Public Tools As c_ATC_Tool()
    Public Sockets As New List(Of c_ATC_Socket)
    ''' <summary>The program's tools in the order of first use, with their change counts.</summary>
    Public Toolchanges As New List(Of c_ATC_Tool)
    ''' <summary>Line of the program's second tool change; earlier changes are the first one.</summary>
    Public Second_Tool_Line As Integer = -2

    Public Sub New()
        Reset_Tool_List()
        Reset_Socket_List()
    End Sub

    Public Sub Reset_Tool_List()
        ReDim Tools(99)
        For I As Integer = 0 To 99 : Tools(I) = New c_ATC_Tool With {.Tool = I} : Next
    End Sub
    Public Sub Reset_Socket_List()
        Sockets.Clear()
        For I As Integer = 0 To Socket_Count - 1 : Sockets.Add(New c_ATC_Socket(I)) : Next
    End Sub

    Private Function Valid(T As Double) As Boolean
        Return T <> Double.MinValue AndAlso T = Math.Floor(T) AndAlso T >= 1 AndAlso T <= Tools.CNT
    End Function
    ''' <summary>The place holding tool T, -1 if none.</summary>
    Public Function Socket(T As Double) As Integer
        Return Sockets.FindIndex(Function(x) x.Tool = T)
    End Function
    Public Function Socket_Name(T As Double) As String
        Dim S As Integer = Socket(T)
        Return If(S = -1, "-", Sockets(S).Name())
    End Function
    Public Function Tool_Name(T As Double) As String
        Return If(Valid(T), Tools(CInt(T)).Name, "")
    End Function
    Public Function Tool_Info(T As Double) As String
        Return If(Valid(T), Tools(CInt(T)).Info, "")
    End Function
    Public Function Tool_Length(T As Double) As Double
        Return If(Valid(T), Tools(CInt(T)).Length, Double.MinValue)
    End Function
    ''' <summary>True when the loaded program changes to tool T.</summary>
    Public Function T_Required(T As Integer) As Boolean
        Return Toolchanges.Any(Function(x) x.Tool = T)
    End Function

    ''' <summary>
    ''' Stores the length of tool T. For the tool in the spindle the Z position is shifted by the
    ''' change (a longer tool reaches lower), unless No_Comp.
    ''' </summary>
    Public Sub Change_Length(T As Double, L As Double, No_Comp As Boolean)
        If Not Valid(T) Then Exit Sub
        Dim Alt As Double = Tools(CInt(T)).Length
        Tools(CInt(T)).Length = L
        Tools(CInt(T)).Remeasure = False
        If T = Tool Then
            If Not No_Comp AndAlso Alt <> Double.MinValue AndAlso L <> Double.MinValue Then
                With CncMachine : .Set_Pos(Axis.AxisZ, CInt(.Pos.Z - .MM2S(L - Alt, Axis.AxisZ)), False, False) : End With
            End If
            Tool_Last_Length = L
        End If
        CNC_WND.Update_Tool_List(False)
    End Sub
    Public Sub Change_Name(T As Integer, N As String)
        If Valid(T) Then Tools(T).Name = N : CNC_WND.Update_Tool_List(False)
    End Sub
    ''' <summary>Puts tool T (-1 or Double.MinValue: none) into place S, taking it out of any other.</summary>
    Public Sub Change_Socket(S As Integer, T As Double)
        If S < 0 OrElse S >= Sockets.Count Then Exit Sub
        If Not Valid(T) Then T = -1
        If T <> -1 Then Sockets.ForEach(Sub(x) If x.Tool = T Then x.Tool = -1)
        Sockets(S).Tool = T
        CNC_WND.Update_Tool_List(False)
    End Sub
    Public Sub Set_Preview_Tool(T As Double)
        Tool_Selected = If(Valid(T), T, Double.MinValue)
        CNC_WND.Update_Tool_List(False)
    End Sub
    ''' <summary>The user put tool T into the first empty place.</summary>
    Public Sub Load_Socket(T As Double)
        If Not Valid(T) OrElse Socket(T) <> -1 Then Exit Sub
        Dim S As Integer = Sockets.FindIndex(Function(x) x.Tool = -1)
        If S = -1 Then CNC_MSG("ATC_Full", Nothing, ResetState.Lock, False, 0) : Exit Sub
        Change_Socket(S, T)
    End Sub
    ''' <summary>The user took tool T out of the magazine.</summary>
    Public Sub Unload_Socket(T As Double)
        Dim S As Integer = Socket(T)
        If S <> -1 Then Change_Socket(S, -1)
    End Sub

    ''' <summary>Parsing: notes a change to tool T at line Line.</summary>
    Public Sub Add_Toolchange(T As Double, Comment As String, Line As Integer, D As Double, Info As String)
        If Toolchanges.Count = 1 AndAlso Second_Tool_Line = -2 Then Second_Tool_Line = Line
        Dim C As c_ATC_Tool = Toolchanges.Find(Function(x) x.Tool = T)
        If C Is Nothing Then
            C = New c_ATC_Tool(CInt(T), Comment, Line, D, Info)
            Toolchanges.Add(C)
        End If
        C.Changes += 1
    End Sub
    ''' <summary>Names the program's tools that have no name yet from their change comments.</summary>
    Public Sub Analyze_Toolchanges()
        For Each C In Toolchanges
            If Valid(C.Tool) Then
                With Tools(C.Tool)
                    If .Name = "" Then .Name = C.Name
                    If .Info = "" Then .Info = C.Info
                    If .Diameter = 0 Then .Diameter = C.Diameter
                End With
            End If
        Next
        CNC_WND.Update_Tool_List(False)
    End Sub
    Public Sub Reset_Remeasurements()
        For Each T In Tools : T.Remeasure = True : Next
    End Sub

    Public Function Cover_Available() As Boolean
        Return CncMachine.ToolSetter.Cover_OP > 0
    End Function
    ''' <summary>Opens (1) or closes (0) the sensor cover and waits Wait times its delay.</summary>
    Public Sub Cover_Open_Close(Open As Integer, Wait As Integer)
        If Not Cover_Available() Then Exit Sub
        With CncMachine
            .OUT_SET(.ToolSetter.Cover_OP - 1, Open = 1, False, True)
            .CMD_Wait_ms(.ToolSetter.Cover_Delay * 1000 * Wait)
        End With
    End Sub

    ''' <summary>True when the XY path from P to Q crosses the magazine row.</summary>
    Public Function Check_Collision(P As _Punkt.Point4D, Q As _Punkt.Point4D) As Boolean
        If Not EN OrElse Not _Punkt.IsDefined(Pos) Then Return False
        Dim A As _Punkt.Point4D = Socket_Pos(0), B As _Punkt.Point4D = Socket_Pos(Socket_Count - 1) + Along() * 0.001
        Return Seite(P, Q, A) * Seite(P, Q, B) <= 0 AndAlso Seite(A, B, P) * Seite(A, B, Q) <= 0
    End Function
    Private Shared Function Seite(A As _Punkt.Point4D, B As _Punkt.Point4D, C As _Punkt.Point4D) As Integer
        Return Math.Sign((B.X - A.X) * (C.Y - A.Y) - (B.Y - A.Y) * (C.X - A.X))
    End Function

    ''' <summary>Unit vector along the magazine row.</summary>
    Private Function Along() As _Punkt.Point4D
        Return If(Location = AtcDirection.Back OrElse Location = AtcDirection.Front, New _Punkt.Point4D(1, 0, 0, 0), New _Punkt.Point4D(0, 1, 0, 0))
    End Function
    ''' <summary>Unit vector from a place toward the machine's inside, the way a tool leaves it.</summary>
    Private Function Outward() As _Punkt.Point4D
        Select Case Location
            Case AtcDirection.Back : Return New _Punkt.Point4D(0, -1, 0, 0)
            Case AtcDirection.Front : Return New _Punkt.Point4D(0, 1, 0, 0)
            Case AtcDirection.Left : Return New _Punkt.Point4D(1, 0, 0, 0)
            Case Else : Return New _Punkt.Point4D(-1, 0, 0, 0)
        End Select
    End Function
    Private Function Socket_Pos(S As Integer) As _Punkt.Point4D
        Return Pos + Along() * (S * Spacing)
    End Function

    ''' <summary>A program or console change to tool T; First is the program's first change.</summary>
    Public Sub Tool_Change(T As Double, Comment As String, First As Boolean)
        If T = Tool AndAlso Not (Valid(T) AndAlso Tools(CInt(T)).Remeasure) Then Exit Sub
        If EN AndAlso Socket(T) <> -1 Then
            Load_Tool(False, T, False, False)
        Else
            Manual_Change(T, Comment)
        End If
    End Sub

    ''' <summary>By hand: at Pos_Man (if set) the user changes the tool and confirms.</summary>
    Private Sub Manual_Change(T As Double, Comment As String)
        With CncMachine
            .Spindle_SET(False, -1, True, False, True)
            If Pos_Man_EN AndAlso _Punkt.IsDefined(Pos_Man) Then .Goto_Abs_Pos(Pos_Man, "TC_Pos", 0, Nothing, 0.01)
            If m_Tastatur.EscapePressed Then Exit Sub
            If Not .CMD_Wait_Key(M_Sprache.Ü("TLM_Change_To", {CStr(T), Comment}), False) Then Exit Sub
            Tool = T
            Measure_If_Unknown()
        End With
    End Sub

    Private Sub Measure_If_Unknown()
        If Valid(Tool) AndAlso (Tools(CInt(Tool)).Length = Double.MinValue OrElse Tools(CInt(Tool)).Remeasure) Then
            CncMachine.ToolSetter.Tool_Measure(True, False, Tools(CInt(Tool)).Remeasure, False)
        End If
        CNC_WND.Update_Tool_List(False)
    End Sub

    Private Function Air_OK() As Boolean
        If Air_Pressure_In <= 0 OrElse CncMachine.Get_State(True).INP.IsBitClear(Air_Pressure_In - 1) Then Return True
        CNC_MSG("ATC_Air_Pressure", Nothing, ResetState.Lock, False, 0)
        Return False
    End Function

    Private Sub Release(Auf As Boolean)
        With CncMachine
            If Out_Release > 0 Then .OUT_SET(Out_Release - 1, Auf, False, True)
            .CMD_Wait_ms(Clamp_Delay * 1000)
        End With
    End Sub

    ''' <summary>
    ''' Puts the spindle's tool back into its place (or the first empty one): in at place height
    ''' from the side, release, up.
    ''' </summary>
    Public Sub Unload_Tool(Man As Boolean, Keep As Boolean)
        If Not Valid(Tool) Then Tool = Double.MinValue : Exit Sub
        Dim S As Integer = Socket(Tool)
        If S = -1 Then S = Sockets.FindIndex(Function(x) x.Tool = -1)
        If Not EN OrElse S = -1 Then Manual_Change(Double.MinValue, "") : Exit Sub
        If Not Air_OK() Then Exit Sub
        With CncMachine
            .Spindle_SET(False, -1, True, False, True)
            Dim P As _Punkt.Point4D = Socket_Pos(S)
            .Goto_Abs_Pos(P + Outward() * XY_In_Out, "ATC_Unload", Z_Clear - P.Z, Nothing, 0.01)
            If m_Tastatur.EscapePressed Then Exit Sub
            .MoveAbsoluteMmXY(P)
            Release(True)
            Sockets(S).Tool = Tool
            Tool = Double.MinValue
            .MoveAbsoluteMm(P.Z + Z_Lift, Axis.AxisZ)
            Release(False)
        End With
        CNC_WND.Update_Tool_List(False)
    End Sub

    ''' <summary>
    ''' Takes tool T from its place: down from Z_Approach above it with the clamp open and the
    ''' cleaning air on, clamp, out sideways, up.
    ''' Without a magazine place the change is done by hand.
    ''' </summary>
    Public Sub Load_Tool(Man As Boolean, T As Double, Keep As Boolean, No_Measure As Boolean)
        If Not Valid(T) Then Exit Sub
        If T = Tool Then Exit Sub
        If Not EN OrElse Socket(T) = -1 Then Manual_Change(T, Tool_Name(T)) : Exit Sub
        If Valid(Tool) Then Unload_Tool(Man, Keep)
        If m_Tastatur.EscapePressed OrElse Valid(Tool) OrElse Not Air_OK() Then Exit Sub
        With CncMachine
            Dim S As Integer = Socket(T)
            Dim P As _Punkt.Point4D = Socket_Pos(S)
            .Goto_Abs_Pos(New _Punkt.Point4D(P.X, P.Y, P.Z + Z_Approach, 0), "ATC_Load", Z_Clear - P.Z - Z_Approach, Nothing, 0.01)
            If m_Tastatur.EscapePressed Then Exit Sub
            Release(True)
            If Blow_OP > 0 Then .OUT_SET(Blow_OP - 1, True, False, True)
            .MoveAbsoluteMm(P.Z, Axis.AxisZ)
            If Blow_OP > 0 Then .OUT_SET(Blow_OP - 1, False, False, True)
            Release(False)
            Tool = T
            Sockets(S).Tool = -1
            .MoveAbsoluteMmXY(P + Outward() * XY_In_Out)
            .MoveAbsoluteMm(Z_Clear, Axis.AxisZ)
        End With
        If Not No_Measure Then Measure_If_Unknown()
        CNC_WND.Update_Tool_List(False)
    End Sub

    Public Sub IO(S As c_Setting)
        S.Comment("Tool changer")
        S.SyncBool(EN, "ATC enabled")
        S.SyncPoint(Pos, "ATC position")
        S.SyncPoint(Pos_Man, "Manual tool change position")
        S.SyncBool(Pos_Man_EN, "Manual tool change position enabled")
        S.SyncDouble(Socket_Count, "ATC sockets", Nothing, 0, 99)
        S.SyncDouble(Spacing, "ATC socket spacing")
        S.SyncEnum(Location, "ATC location")
        S.SyncDouble(Z_Approach, "ATC Z approach")
        S.SyncDouble(Z_Lift, "ATC Z lift")
        S.SyncDouble(Z_Clear, "ATC Z clear")
        S.SyncDouble(XY_In_Out, "ATC XY in out")
        S.SyncDouble(Blow_OP, "ATC cleaning output")
        S.SyncDouble(Out_Release, "ATC tool release output")
        S.SyncDouble(Clamp_Delay, "ATC tool release delay")
        S.SyncDouble(Cover_OP, "ATC cover output")
        S.SyncDouble(Air_Pressure_In, "ATC air pressure input")
        S.SyncDouble(Air_Pressure_Min, "ATC air pressure minimum")
        S.SyncBool(T1_Is_Probe, "ATC tool 1 is probe")
        S.Comment("")
        If Sockets.Count <> Socket_Count Then Reset_Socket_List()
    End Sub
End Class
End Namespace
