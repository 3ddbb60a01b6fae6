''' <summary>
''' Simulates an eight-stage shift register that opens a number lock: the two data buttons set the
''' bit D, and each click of the clock button advances N and shifts the bits one latch further.
''' Through STAKT the clock handler calls the stage method for N; each stage copies its left
''' neighbour's bit into its own latch, paints its circle red or dark gray, then calls the stage
''' below it, so the shift runs from the highest active latch down to L1, which takes D. After every
''' clock STAKT compares L1 to L8 with a fixed pattern and draws the lock lit when they match. All
''' drawing goes onto PictureBox1.Image, which must already hold an image when the form loads, and
''' appears on screen only after the box is refreshed.
''' </summary>
Public Class Form1
    ' Für das Lernspiel "Zahlenschloss"

    Dim L1 As Single = 0 ' Latch: 1 
    ''' <summary>
    ''' Each latch Ln holds 0 or 1 and is written only by its stage method Nn; all start at 0, so
    ''' latches the clock has not reached yet count as 0 in the lock check.
    ''' </summary>
    Dim L2 As Single = 0 ' Latch: 2
    Dim L3 As Single = 0 ' Latch: 3 
    Dim L4 As Single = 0 ' Latch: 4
    Dim L5 As Single = 0 ' Latch: 5
    Dim L6 As Single = 0 ' Latch: 6
    Dim L7 As Single = 0 ' Latch: 7 
    Dim L8 As Single = 0 ' Latch: 8
    ''' <summary>
    ''' Set to 0 by Button1 and to 1 by Button2 and read only by N1; it keeps its value between
    ''' clocks, so the same bit can be clocked in several times without pressing a data button
    ''' again.
    ''' </summary>
    Dim D As Single = 0 ' Data
    ''' <summary>
    ''' Number of clock pulses so far, capped at 8; it decides how many latches take part in a
    ''' shift, so on the third clock only L1 to L3 move.
    ''' </summary>
    Dim N As Single = 0 ' Nr. des Latch
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Erstelle ein aus-geschaltetes Zahlenschloss

        Using e1 As Graphics = Graphics.FromImage(PictureBox1.Image)
            ' Schloß
            Dim myPen As New Pen(Color.Black, 4)
            ' The lock is a filled triangle with corners (659,129), (671,129) and (665,138) plus a
            ' bar at y 141 from x 656 to 674; LICHTEIN and LICHTAUS repeat these constants so
            ' their redraws land exactly on this shape.
            Const Px1 As Integer = 659
            Const Py1 As Integer = 129
            Const Px2 As Integer = 671
            Const Py2 As Integer = 129
            Const Px3 As Integer = 665
            Const Py3 As Integer = 138

            Dim MyPunkte() As Point = {
                New Point(Px1, Py1),
                New Point(Px2, Py2),
                New Point(Px3, Py3),
                New Point(Px1, Py1)
                }

            e1.DrawPolygon(myPen, MyPunkte)
            e1.FillPolygon(Brushes.Black, MyPunkte)
            e1.DrawLine(myPen, Px1 - 3, Py1 + 12, Px2 + 3, Py1 + 12)
            myPen.Dispose()


            ' Ein-/Ausgänge zu Daten / Takt
            e1.DrawEllipse(Pens.Black, 120, 385, 10, 10)
            ' The latch circles, starting with the one for L1 above, lie 55 pixels apart at x =
            ' 120 + 55 * (n - 1), so latch 8 sits at 505; N1 to N8 fill these same rectangles.
            e1.DrawEllipse(Pens.Black, 175, 385, 10, 10)
            e1.DrawEllipse(Pens.Black, 230, 385, 10, 10)
            e1.DrawEllipse(Pens.Black, 285, 385, 10, 10)
            e1.DrawEllipse(Pens.Black, 340, 385, 10, 10)
            e1.DrawEllipse(Pens.Black, 395, 385, 10, 10)
            e1.DrawEllipse(Pens.Black, 450, 385, 10, 10)
            e1.DrawEllipse(Pens.Black, 505, 385, 10, 10)

        End Using
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Button1.BackColor = Color.Aquamarine ' Farbe der Button einschalten Wert = 0
        Button2.BackColor = Color.LightGray ' Farbe der Button ausschalten Wert = 1 ( Ausgangsstellung )
        ' D is only stored here; nothing enters a latch until the clock button is clicked.
        D = 0
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Button2.BackColor = Color.OrangeRed ' Farbe des Button einschalten 
        Button1.BackColor = Color.LightGray ' Farbe der Button 1 ausschalten ( Ausgangsstellung )
        D = 1
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' einschalten der Takte via Zähler N
        N = N + 1
        ' Once all eight latches are in use, every further clock first repaints the lock as off
        ' and sets N back to 8, so the shift moves all eight bits and the lock lights again only
        ' if the new contents still match.
        If N = 9 Then
            LICHTAUS()
            N = 8
        End If

        STAKT()
        ' The stages draw into the image, not onto the screen, so the picture box must be
        ' refreshed for the new circle colours to appear.
        PictureBox1.Refresh()
    End Sub

    Private Sub STAKT()

        ' Only one stage method is called per clock; it calls the lower stages itself, so for N =
        ' 3 the order is N3, N2, N1.
        If N = 1 Then N1()
        If N = 2 Then N2()
        If N = 3 Then N3()
        If N = 4 Then N4()
        If N = 5 Then N5()
        If N = 6 Then N6()
        If N = 7 Then N7()
        If N = 8 Then N8()

        ' Bedingung für das Anschalten des Zahlenschlosses
        If L1 = 1 And L2 = 1 And L3 = 0 And L4 = 1 And L5 = 0 And L6 = 1 And L7 = 0 And L8 = 1 Then
            ' The first bit clocked in ends in L8 and the last in L1, so the required L1..L8 =
            ' 1,1,0,1,0,1,0,1 is reached by entering 1,0,1,0,1,0,1,1 over eight clocks; with fewer
            ' clocks L8 is still 0 and the check fails.
            LICHTEIN() ' Schloss anschalten
        End If

    End Sub

    ''' <summary>
    ''' Overpaints the lock in lime and adds twelve rays from (665,135), six ending at x 644 and six
    ''' at x 685, at y 111 to 186 in steps of 15; nothing is erased first.
    ''' </summary>
    Private Sub LICHTEIN()
        ' Anschalten des Zahlenschlosses
        Dim e1 As Graphics = Graphics.FromImage(PictureBox1.Image)
        ' Schloß
        Dim myPen As New Pen(Color.Lime, 4)

        Const Px1 As Integer = 659
        Const Py1 As Integer = 129
        Const Px2 As Integer = 671
        Const Py2 As Integer = 129
        Const Px3 As Integer = 665
        Const Py3 As Integer = 138

        Dim MyPunkte() As Point = {
                    New Point(Px1, Py1),
                    New Point(Px2, Py2),
                    New Point(Px3, Py3),
                    New Point(Px1, Py1)
                    }

        e1.DrawPolygon(myPen, MyPunkte)
        e1.FillPolygon(Brushes.Lime, MyPunkte)
        e1.DrawLine(myPen, Px1 - 3, Py1 + 12, Px2 + 3, Py1 + 12)

        e1.DrawLine(Pens.Lime, 665, 135, 644, 111)
        e1.DrawLine(Pens.Lime, 665, 135, 644, 126)
        e1.DrawLine(Pens.Lime, 665, 135, 644, 141)
        e1.DrawLine(Pens.Lime, 665, 135, 644, 156)
        e1.DrawLine(Pens.Lime, 665, 135, 644, 171)
        e1.DrawLine(Pens.Lime, 665, 135, 644, 186)

        e1.DrawLine(Pens.Lime, 665, 135, 685, 111)
        e1.DrawLine(Pens.Lime, 665, 135, 685, 126)
        e1.DrawLine(Pens.Lime, 665, 135, 685, 141)
        e1.DrawLine(Pens.Lime, 665, 135, 685, 156)
        e1.DrawLine(Pens.Lime, 665, 135, 685, 171)
        e1.DrawLine(Pens.Lime, 665, 135, 685, 186)
        myPen.Dispose()
        e1.Dispose()

    End Sub
    ''' <summary>
    ''' Paints the triangle and bar black again and draws the same twelve rays in dark gray over the
    ''' lime ones.
    ''' </summary>
    Private Sub LICHTAUS()
        ' Ausschalten des Zahlenschlosses
        Dim e1 As Graphics = Graphics.FromImage(PictureBox1.Image)
        ' Schloß
        Dim myPen As New Pen(Color.Black, 4)
        Const Px1 As Integer = 659
        Const Py1 As Integer = 129
        Const Px2 As Integer = 671
        Const Py2 As Integer = 129
        Const Px3 As Integer = 665
        Const Py3 As Integer = 138

        Dim MyPunkte() As Point = {
                    New Point(Px1, Py1),
                    New Point(Px2, Py2),
                    New Point(Px3, Py3),
                    New Point(Px1, Py1)
                    }

        e1.DrawPolygon(myPen, MyPunkte)
        e1.FillPolygon(Brushes.Black, MyPunkte)
        e1.DrawLine(myPen, Px1 - 3, Py1 + 12, Px2 + 3, Py1 + 12)

        e1.DrawLine(Pens.DarkGray, 665, 135, 644, 111)
        e1.DrawLine(Pens.DarkGray, 665, 135, 644, 126)
        e1.DrawLine(Pens.DarkGray, 665, 135, 644, 141)
        e1.DrawLine(Pens.DarkGray, 665, 135, 644, 156)
        e1.DrawLine(Pens.DarkGray, 665, 135, 644, 171)
        e1.DrawLine(Pens.DarkGray, 665, 135, 644, 186)

        e1.DrawLine(Pens.DarkGray, 665, 135, 685, 111)
        e1.DrawLine(Pens.DarkGray, 665, 135, 685, 126)
        e1.DrawLine(Pens.DarkGray, 665, 135, 685, 141)
        e1.DrawLine(Pens.DarkGray, 665, 135, 685, 156)
        e1.DrawLine(Pens.DarkGray, 665, 135, 685, 171)
        e1.DrawLine(Pens.DarkGray, 665, 135, 685, 186)
        myPen.Dispose()
        e1.Dispose()

    End Sub
    ''' <summary>
    ''' First stage, reached at the end of every chain: copies D into L1 and colours circle 1 red
    ''' for 1 or dark gray for 0; since D is only ever 0 or 1, exactly one branch runs.
    ''' </summary>
    Private Sub N1()
        ' Anschalten der Latches 1
        Dim e1 As Graphics = Graphics.FromImage(PictureBox1.Image)
        Dim MyAus As New SolidBrush(Color.DarkGray)
        Dim MyEin As New SolidBrush(Color.Red)

        ' Latch 1
        If D = 1 Then
            L1 = 1
            e1.FillEllipse(MyEin, 120, 385, 10, 10)
        End If
        If D = 0 Then
            L1 = 0
            e1.FillEllipse(MyAus, 120, 385, 10, 10)
        End If
        ' Brushes and the Graphics are created anew on each call and released here, because every
        ' stage runs again on each later clock.
        MyAus.Dispose()
        MyEin.Dispose()
        e1.Dispose()

    End Sub
    Private Sub N2()
        ' Anschalten der Latches 2
        Dim e1 As Graphics = Graphics.FromImage(PictureBox1.Image)
        Dim MyAus As New SolidBrush(Color.DarkGray)
        Dim MyEin As New SolidBrush(Color.Red)

        ' Latch 2
        If L1 = 1 Then
            L2 = 1
            e1.FillEllipse(MyEin, 175, 385, 10, 10)
        End If
        If L1 = 0 Then
            L2 = 0
            e1.FillEllipse(MyAus, 175, 385, 10, 10)
        End If
        MyAus.Dispose()
        MyEin.Dispose()
        e1.Dispose()
        ' The lower stage runs only after L2 has taken L1's old value; calling N1 first would hand
        ' the new D to L2 as well, leaving both latches with the same bit.
        N1()
    End Sub
    Private Sub N3()
        ' Anschalten der Latches 3
        Dim e1 As Graphics = Graphics.FromImage(PictureBox1.Image)
        Dim MyAus As New SolidBrush(Color.DarkGray)
        Dim MyEin As New SolidBrush(Color.Red)

        ' Latch 3
        If L2 = 1 Then
            L3 = 1
            e1.FillEllipse(MyEin, 230, 385, 10, 10)
        End If
        If L2 = 0 Then
            L3 = 0
            e1.FillEllipse(MyAus, 230, 385, 10, 10)
        End If
        MyAus.Dispose()
        MyEin.Dispose()
        e1.Dispose()
        N2()
    End Sub
    Private Sub N4()
        ' Anschalten der Latches 4
        Dim e1 As Graphics = Graphics.FromImage(PictureBox1.Image)
        Dim MyAus As New SolidBrush(Color.DarkGray)
        Dim MyEin As New SolidBrush(Color.Red)

        ' Latch 4
        If L3 = 1 Then
            L4 = 1
            e1.FillEllipse(MyEin, 285, 385, 10, 10)
        End If
        If L3 = 0 Then
            L4 = 0
            e1.FillEllipse(MyAus, 285, 385, 10, 10)
        End If
        MyAus.Dispose()
        MyEin.Dispose()
        e1.Dispose()
        ' Same pattern as the other stages: L4 is set from the old L3 before N3 overwrites L3.
        N3()
    End Sub
    Private Sub N5()
        ' Anschalten der Latches 5
        Dim e1 As Graphics = Graphics.FromImage(PictureBox1.Image)
        Dim MyAus As New SolidBrush(Color.DarkGray)
        Dim MyEin As New SolidBrush(Color.Red)

        ' Latch 5
        If L4 = 1 Then
            L5 = 1
            e1.FillEllipse(MyEin, 340, 385, 10, 10)
        End If
        If L4 = 0 Then
            L5 = 0
            e1.FillEllipse(MyAus, 340, 385, 10, 10)
        End If
        MyAus.Dispose()
        MyEin.Dispose()
        e1.Dispose()
        N4()
    End Sub
    Private Sub N6()
        ' Anschalten der Latches 6
        Dim e1 As Graphics = Graphics.FromImage(PictureBox1.Image)
        Dim MyAus As New SolidBrush(Color.DarkGray)
        Dim MyEin As New SolidBrush(Color.Red)

        ' Latch 6
        If L5 = 1 Then
            L6 = 1
            e1.FillEllipse(MyEin, 395, 385, 10, 10)
        End If
        If L5 = 0 Then
            L6 = 0
            e1.FillEllipse(MyAus, 395, 385, 10, 10)
        End If
        MyAus.Dispose()
        MyEin.Dispose()
        e1.Dispose()
        N5()
    End Sub
    Private Sub N7()
        ' Anschalten der Latches 7
        Dim e1 As Graphics = Graphics.FromImage(PictureBox1.Image)
        Dim MyAus As New SolidBrush(Color.DarkGray)
        Dim MyEin As New SolidBrush(Color.Red)

        ' Latch 7
        If L6 = 1 Then
            L7 = 1
            e1.FillEllipse(MyEin, 450, 385, 10, 10)
        End If
        If L6 = 0 Then
            L7 = 0
            e1.FillEllipse(MyAus, 450, 385, 10, 10)
        End If
        MyAus.Dispose()
        MyEin.Dispose()
        e1.Dispose()
        N6()
    End Sub
    Private Sub N8()
        ' Anschalten der Latches 8
        Dim e1 As Graphics = Graphics.FromImage(PictureBox1.Image)
        Dim MyAus As New SolidBrush(Color.DarkGray)
        Dim MyEin As New SolidBrush(Color.Red)

        ' Latch 8
        If L7 = 1 Then
            L8 = 1
            e1.FillEllipse(MyEin, 505, 385, 10, 10)
        End If
        If L7 = 0 Then
            L8 = 0
            e1.FillEllipse(MyAus, 505, 385, 10, 10)
        End If
        MyAus.Dispose()
        MyEin.Dispose()
        e1.Dispose()
        ' N8 starts the longest chain, N8 down to N1, which moves every bit one place to the
        ' right, drops the old L8 and puts D into L1.
        N7()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close() ' Das Lernspiel wird beendet
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The word in this text is listed in clocking order, first bit leftmost; that first bit
        ' ends in L8, matching the pattern STAKT checks.
        MsgBox("Grundschüler erhalten Grundkenntnisse aus den Bereichen Technik und Naturwissenschaften." + vbCrLf + vbCrLf +
               "Sie lernen hier spielend die Funktionen digitaler Schaltungen." + vbCrLf + vbCrLf +
               "Dieses Lernspiel ist eine Ergänzung zum Aufbau der Schaltung mit Modulen aus dem Elektronika-Baukasten." + vbCrLf + vbCrLf +
               "Abweichend wird hier der Takt von Hand eingegeben, dort mit den Modulen in Hardware automatisch erzeugt." + vbCrLf + vbCrLf +
               "Wer im Unterricht diese Übung verpasst hat, kann sie am PC nachholen." + vbCrLf + vbCrLf +
               "Das digitale Wort für das Öffnen des Schlosses " +
               "ist in der Reihenfolge von links nach rechts einzugeben : --> 10101011" + vbCrLf + vbCrLf +
               "Dazu stets zuerst die Date 0 oder 1, dann den Takt(Clock) mit der linken Maustaste anklicken." + vbCrLf + vbCrLf + vbCrLf)
    End Sub

End Class
