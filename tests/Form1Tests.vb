' Mono's Windows Forms crashes when forms open in parallel.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests
    Private Shared Function Latches(f As Form1) As String
        ' Reads the private fields L1 to L8 of the form by reflection and joins their string forms
        ' in order, so the first character is L1.
        Return String.Concat(Enumerable.Range(1, 8).Select(Function(k) GetType(Form1).GetField("L" & k, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
    End Function

    Private Shared Sub Enter(f As Form1, bits As String)
        For Each bit In bits
            ' Each "1" clicks Button2 and any other character clicks Button1; Button3 is then
            ' clicked once per character, so a string of n characters gives n clocks.
            If bit = "1"c Then f.Button2.PerformClick() Else f.Button1.PerformClick()
            f.Button3.PerformClick()
        Next
    End Sub

    ' The lock's centre as the screen shows it.
    Private Shared Function LockOnScreen(f As Form1) As Integer
        Using shot As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(shot)
            ' Reads one pixel from the screen, not from the PictureBox image, so it sees what was
            ' actually painted; the form must be shown and uncovered.
            g.CopyFromScreen(f.PictureBox1.PointToScreen(New Point(665, 132)), Point.Empty, shot.Size)
            Return shot.GetPixel(0, 0).ToArgb()
        End Using
    End Function

    Private Shared Function ShownForm() As Form1
        Dim f As New Form1()
        f.Show()
        ' Lets the form handle its pending show and paint messages before a test reads pixels.
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Sub Start_DrawsUnlitLockAndLatchRings()
        Using f = ShownForm()
            Dim picture As Bitmap = f.PictureBox1.Image
            For Each p In {New Point(660, 130), New Point(665, 133), New Point(665, 141), New Point(120, 390), New Point(505, 390)}
                Assert.Equal(Color.Black.ToArgb(), picture.GetPixel(p.X, p.Y).ToArgb())
            Next
        End Using
    End Sub

    <Fact>
    Sub DataButtons_SetColoursButNoLatch()
        Using f = ShownForm()
            f.Button2.PerformClick()
            Assert.Equal(Color.OrangeRed, f.Button2.BackColor)
            Assert.Equal(Color.LightGray, f.Button1.BackColor)
            f.Button1.PerformClick()
            Assert.Equal(Color.Aquamarine, f.Button1.BackColor)
            Assert.Equal(Color.LightGray, f.Button2.BackColor)
            ' The data buttons alone only recolour; no latch changes until Button3 clocks.
            Assert.Equal("00000000", Latches(f))
        End Using
    End Sub

    <Fact>
    Sub Clock_HintWordLightsLock_NinthClockSwitchesItOff()
        Using f = ShownForm()
            Enter(f, "10101011")
            ' The latches hold the input reversed: entering 1,0,1,0,1,0,1,1 leaves L1=1 (the last
            ' bit) through L8=1 (the first).
            Assert.Equal("11010101", Latches(f))
            ' A repaint, as after the window was covered, keeps the lit lock and the filled rings.
            f.PictureBox1.Refresh()
            Assert.Equal(Color.Lime.ToArgb(), LockOnScreen(f))
            Dim picture As Bitmap = f.PictureBox1.Image
            Assert.Equal(Color.Red.ToArgb(), picture.GetPixel(125, 390).ToArgb())
            Assert.Equal(Color.DarkGray.ToArgb(), picture.GetPixel(235, 390).ToArgb())
            Enter(f, "1")
            ' One more clock shifts every latch up by one, puts the new bit in L1 and drops the
            ' old L8: 11010101 becomes 11101010.
            Assert.Equal("11101010", Latches(f))
            Assert.Equal(Color.Black.ToArgb(), LockOnScreen(f))
        End Using
    End Sub

    <Fact>
    Sub Clock_WrongWordLeavesLockDark_LastEightBitsCount()
        Using f = ShownForm()
            Enter(f, "00101011")
            Assert.NotEqual(Color.Lime.ToArgb(), LockOnScreen(f))
            ' Fifteen bits go in, and only the last eight (1 then 0101011, making 10101011) match
            ' the hint word.
            Enter(f, "0101011")
            Assert.Equal(Color.Lime.ToArgb(), LockOnScreen(f))
        End Using
    End Sub

    <Fact>
    Sub Hinweise_ShowsHintBox()
        ' The timer polls every 200 ms because PerformClick on Button5 blocks while the box is
        ' open; its ticks still run, and it closes the box.
        Using f = ShownForm(), t As New Timer With {.Interval = 200}
            Dim hints As String = Nothing
            AddHandler t.Tick, Sub()
                                   ' Any open form other than f is taken to be the hint box.
                                   Dim box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o IsNot f)
                                   If box Is Nothing Then Return
                                   t.Stop()
                                   ' Mono's message box keeps its text in this field.
                                   hints = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                                   box.Close()
                               End Sub
            t.Start()
            f.Button5.PerformClick()
            Assert.Contains("10101011", hints)
        End Using
    End Sub

    <Fact>
    Sub Close_ClosesForm()
        Using f = ShownForm()
            f.Button4.PerformClick()
            ' Closing a shown, non-modal form also disposes it.
            Assert.True(f.IsDisposed)
        End Using
    End Sub
End Class
