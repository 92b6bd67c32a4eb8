Imports System.Windows.Forms
Imports Xunit
Imports Calleza

Namespace Tests
    Public Class ControlsTests

        Private Shared Function Feld(Key As String, W As Integer, H As Integer) As PanelControl
            Return New PanelControl With {.LayoutKey = Key, .Size = New Size(W, H)}
        End Function

        <Fact>
        Public Sub Grid_Layout_Places_By_Layout_Keys_And_Hides_Rows()
            Dim P As New PanelControl
            Dim A = Feld("X=1;Y=1", 50, 20), B = Feld("X=2;Y=1", 30, 20), C = Feld("X=1;Y=2;L=2", 10, 10), D = Feld("X=1;Y=3", 10, 10)
            P.Controls.AddRange({A, B, C, D})
            ControlFields.Grid_Layout(P, "RS;Hide=3", Nothing)
            Dim R As Integer = ControlFields.Rand
            Assert.Equal(A.Left + 50 + R, B.Left)
            Assert.Equal(A.Top, B.Top)
            Assert.Equal(A.Top + 20 + R, C.Top)
            Assert.Equal(50 + R + 30, C.Width)
            Assert.False(D.Visible)
            Assert.Equal(B.Right + R, P.ClientSize.Width)
        End Sub

        <Fact>
        Public Sub The_Renderer_Sets_Words_Apart()
            Using B As New Bitmap(1, 1), G = Graphics.FromImage(B)
                Dim W = Function(S As String) Renderer.Render(G, Nothing, 1000, 1000, S, True, 0, 0, Nothing, 1).Size.X
                Assert.True(W("[b]Board failed![]") > W("[b]Boardfailed![]"))
            End Using
        End Sub

        <Fact>
        Public Sub A_Disabled_Image_Keeps_Its_Transparency()
            Using B As New Bitmap(2, 1, Imaging.PixelFormat.Format32bppArgb)
                B.SetPixel(1, 0, Color.FromArgb(255, 100, 100, 100))
                Using D = Desaturate_and_Lighten(B, True)
                    Assert.Equal(0, D.GetPixel(0, 0).A)
                    Assert.Equal(Color.FromArgb(255, 178, 178, 178), D.GetPixel(1, 0))
                End Using
            End Using
        End Sub

        <Fact>
        Public Sub Get_Props_Reads_Flags_Case_And_Decimal_Comma()
            Dim P = ControlFields.Get_Props("SCALE=2,5;TB_Color=176,196,222;bold;Align=L;grp=LO")
            Assert.Equal(2.5, P.Scale)
            Assert.Equal(Color.FromArgb(176, 196, 222).ToArgb, P.TB_Color.ToArgb)
            Assert.True(P.Bold)
            Assert.Equal(Alignment.L, P.Align)
            Assert.Equal("LO", P.GRP)
            Assert.Equal(-1, P.X)
        End Sub

        <Fact>
        Public Sub Tag_Hides_Controls_Not_Placed_Again()
            Dim P As New PanelControl
            Dim A = Feld("X=1;Y=1", 10, 10), B = Feld("", 10, 10)
            P.Controls.AddRange({A, B})
            ControlFields.Tag(P)
            ControlFields.Grid_Layout(P, "", Nothing)
            ControlFields.Hide_Tagged(P)
            Assert.True(A.Visible)
            Assert.False(B.Visible)
        End Sub

        Private Class Liste : Inherits EntryList
            Public Sub Klick(Y As Integer)
                OnMouseClick(New MouseEventArgs(MouseButtons.Left, 1, 5, Y, 0))
            End Sub
        End Class

        <Fact>
        Public Sub EntryList_Sort_Select_And_Click_Raise_Changed()
            Dim L As New Liste With {.Size = New Size(200, 200)}
            L.Add_Zeile("Zwei", 0, "b") : L.Add_Zeile("Eins", 0, "a") : L.Add_Zeile("Drei", 0, "c")
            Dim Got As eInfo = Nothing
            AddHandler L.Changed, Sub(e) Got = e
            L.Sort(0, 0)
            Assert.Equal({"Drei", "Eins", "Zwei"}, L.Zeilen.Select(Function(Z) Z.Zellen(0).Data).ToArray)
            L.Set_Tag_S("a", False)
            Assert.Null(Got)
            Assert.Equal("Eins", L.Selected_Text)
            L.Set_S("Zwei", True)
            Assert.Equal("b", Got.Tag_S)
            Assert.Equal("Zwei", Got.TXT)
            L.Klick(1 + ControlFields.H_Def \ 2)
            Assert.Equal("c", Got.Tag_S)
            Assert.Equal(0, Got.Index)
        End Sub

        Private Class Reiter : Inherits Global.TabControl
            Public Sub Klick(X As Integer)
                OnMouseClick(New MouseEventArgs(MouseButtons.Left, 1, X, 2, 0))
            End Sub
        End Class

        <Fact>
        Public Sub TabControl_Click_Sends_TAB_Change()
            Dim T As New Reiter With {.ConfigText = "TAB", .Tabs = "T_A;T_B", .Size = New Size(600, 60)}
            Dim Got As eInfo = Nothing
            Dim H As Global_Events.ChangeEventHandler = Sub(e) If e.Sender Is T Then Got = e
            AddHandler Global_Events.Change, H
            Try
                Assert.Equal("T_A", T.SEL_TAB)
                T.Klick(590)
                Assert.Null(Got)
                T.Klick(2)
                Assert.Equal("TAB", Got.ContentType)
                Assert.Equal("T_A", Got.TXT)
            Finally
                RemoveHandler Global_Events.Change, H
            End Try
        End Sub

        <Fact>
        Public Sub SteppedNumberBox_Evaluates_Formula_Entry_Within_Its_Bounds()
            If Globale_Variablen.EH Is Nothing Then Globale_Variablen.EH = New c_Units
            Dim N As New SteppedNumberBox With {.Name = "Test_UD_Formel", .Unit = Unit2.None, .Min = 1, .Max = 1000}
            For Each E In {New With {.T = "2+3*4", .V = 14.0}, New With {.T = "600*2", .V = 1000.0}, New With {.T = "3-5", .V = 1.0}}
                N.Text = E.T
                N.Edited = True
                N.Read_Textbox(False)
                Assert.Equal(E.V, N.Value)
            Next
            Assert.Equal(1.0, S2D(N.Text))
        End Sub

    End Class
End Namespace
