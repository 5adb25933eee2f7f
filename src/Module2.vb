''' <summary>
''' Draws one of twelve white patterns, picked at random by Closer, as a series of outlines or lines
''' whose spacing grows with the step s. The shape routines open a Graphics on Form2.PictureBox1,
''' draw ellipses or rectangles while looping a size variable, then dispose the pen and Graphics.
''' The Rader and Shed routines instead hand endpoints in the range x -20 to 20, y -15 to 15 to
''' DrawLineInt. No state is shared between calls.
''' </summary>
Module Module2
    Public Sub Closer()
        ' Int(12 * Rnd()) yields 0 to 11; each pattern gets its own step size.
        Select Case Int(12 * Rnd())
            Case Is = 0
                Call Shed1(1)
            Case Is = 1
                Call Shed2(1)
            Case Is = 2
                Call Shed3(1)
            Case Is = 3
                Call DrawEllipse1(3)
            Case Is = 4
                Call DrawCircle1(3)
            Case Is = 5
                Call DrawCircle2(3)
            Case Is = 6
                Call RectAngle1(2)
            Case Is = 7
                Call RectAngle2(2)
            Case Is = 8
                Call Rader1(3)
            Case Is = 9
                Call Rader2(3)
            Case Is = 10
                Call Nami1(2)
            Case Else
                Call Nami2(3)
        End Select
    End Sub

    Public Sub Nami1(ByVal s As Integer)
        Dim pen1 As Pen
        Dim myGrap As Graphics
        pen1 = New Pen(Color.White) 'ペンを作成
        myGrap = Form2.PictureBox1.CreateGraphics()

        ' Every circle is centred on (400, 300) with radius 400 - i: i = 0 gives the square (0,
        ' -100) 800 by 800, i = 400 a point, and above 400 the width and height turn negative.
        For i = 560 To 0 Step -s
            myGrap.DrawEllipse(pen1, New Rectangle(i, i - 100, 2 * (400 - i), 2 * (400 - i)))
        Next

        'リソース解放
        pen1.Dispose()
        myGrap.Dispose()
    End Sub

    Public Sub Nami2(ByVal s As Integer)
        Dim pen1 As Pen
        Dim myGrap As Graphics
        pen1 = New Pen(Color.White) 'ペンを作成

        myGrap = Form2.PictureBox1.CreateGraphics()

        ' The first ellipse stays centred on (0, 0) and the second on (800, 600), with half-width
        ' -i and half-height -3i/4; i = -400 puts the first in (-400, -300) 800 by 600.
        For i = 0 To -800 Step -s
            myGrap.DrawEllipse(pen1, New Rectangle(i, 3 * i / 4, -2 * i, -3 * i / 2))
            myGrap.DrawEllipse(pen1, New Rectangle(i + 800, 3 * i / 4 + 600, -2 * i, -3 * i / 2))
        Next

        'リソース解放
        pen1.Dispose()
        myGrap.Dispose()
    End Sub

    Public Sub Rader1(ByVal s As Single)
        Dim Color As Color = Drawing.Color.White
        Dim i As Single
        Dim k As Single

        ' The five loops carry the far endpoint once round the box edge, (0,15) to (20,15),
        ' (20,-15), (-20,-15), (-20,15) and back to (0,15), drawing a spoke from (0,0) at each
        ' step; s = 3 gives steps of 0.2, so CInt repeats each integer endpoint several times.
        For i = 0 To 20 Step s / 15
            DrawLineInt(0, 0, CInt(i), 15, Color, 0)
        Next

        For k = 15 To -15 Step -s / 15
            DrawLineInt(0, 0, 20, CInt(k), Color, 0)
        Next

        For i = 20 To -20 Step -s / 15
            DrawLineInt(0, 0, CInt(i), -15, Color, 0)
        Next

        For k = -15 To 15 Step s / 15
            DrawLineInt(0, 0, -20, CInt(k), Color, 0)
        Next

        For i = -20 To 0 Step s / 15
            DrawLineInt(0, 0, CInt(i), 15, Color, 0)
        Next

    End Sub

    Public Sub Rader2(ByVal s As Integer)
        Dim Color As Color = Drawing.Color.White
        Dim i As Single
        Dim k As Single

        ' Same walk as Rader1 in the other direction, leaving (0,15) towards (-20,15) first; the
        ' Integer s divided by 15 still gives a fractional step.
        For i = 0 To -20 Step -s / 15
            DrawLineInt(0, 0, CInt(i), 15, Color, 0)
        Next

        For k = 15 To -15 Step -s / 15
            DrawLineInt(0, 0, -20, CInt(k), Color, 0)
        Next

        For i = -20 To 20 Step s / 15
            DrawLineInt(0, 0, CInt(i), -15, Color, 0)
        Next

        For k = -15 To 15 Step s / 15
            DrawLineInt(0, 0, 20, CInt(k), Color, 0)
        Next

        For i = 20 To 0 Step -s / 15
            DrawLineInt(0, 0, CInt(i), 15, Color, 0)
        Next
    End Sub


    Public Sub RectAngle1(ByVal s As Integer)
        Dim myGrap As Graphics
        Dim pen1 As New Pen(Color.White, 1)
        Dim i As Single = 0

        myGrap = Form2.PictureBox1.CreateGraphics

        ' The rectangles share the centre (400, 300) with half-sizes 400 - i and three quarters of
        ' that: i = 0 gives (0, 0) 800 by 600 and i = 400 zero size, so this loop grows outward
        ' while RectAngle2 runs the same sizes inward.
        For i = 400 To 0 Step -s
            myGrap.DrawRectangle(pen1, i, 3 * i / 4, 2 * (400 - i), 2 * (300 - 3 * i / 4))
        Next

        'リソース解放
        pen1.Dispose()
        myGrap.Dispose()
    End Sub

    Public Sub RectAngle2(ByVal s As Integer)
        Dim myGrap As Graphics
        Dim pen1 As New Pen(Color.White, 1)
        Dim i As Single = 0

        myGrap = Form2.PictureBox1.CreateGraphics

        For i = 0 To 400 Step s
            myGrap.DrawRectangle(pen1, i, 3 * i / 4, 2 * (400 - i), 2 * (300 - 3 * i / 4))
        Next

        'リソース解放
        pen1.Dispose()
        myGrap.Dispose()
    End Sub

    Public Sub DrawCircle1(ByVal s As Integer)
        Dim pen1 As Pen
        Dim myGrap As Graphics
        pen1 = New Pen(Color.White) 'ペンを作成
        myGrap = Form2.PictureBox1.CreateGraphics
        For i = 560 To 0 Step -s
            myGrap.DrawEllipse(pen1, New Rectangle(i, i - 100, 2 * (400 - i), 2 * (400 - i)))
        Next

        'リソース解放
        pen1.Dispose()
        myGrap.Dispose()

    End Sub

    Public Sub DrawCircle2(ByVal s As Integer)
        Dim pen1 As Pen
        Dim myGrap As Graphics
        pen1 = New Pen(Color.White) 'ペンを作成
        myGrap = Form2.PictureBox1.CreateGraphics
        ' This reverses DrawCircle1: the radius 400 - i shrinks to zero at i = 400, then width and
        ' height go negative up to i = 560.
        For i = 0 To 560 Step s
            myGrap.DrawEllipse(pen1, New Rectangle(i, i - 100, 2 * (400 - i), 2 * (400 - i)))
        Next

        'リソース解放
        pen1.Dispose()
        myGrap.Dispose()

    End Sub
    Public Sub DrawEllipse1(ByVal s As Integer)
        Dim pen1 As Pen
        Dim myGrap As Graphics
        pen1 = New Pen(Color.White) 'ペンを作成

        myGrap = Form2.PictureBox1.CreateGraphics()

        ' Half-width 400 - i and half-height three quarters of it about (400, 300); i = 0 fills
        ' the 800 by 600 area, negative i overshoots it, and with s = 3 the last i is -164.
        For i = 400 To -165 Step -s
            myGrap.DrawEllipse(pen1, New Rectangle(i, 3 * i / 4, 2 * (400 - i), 2 * (300 - 3 * i / 4)))
        Next

        'リソース解放
        pen1.Dispose()
        myGrap.Dispose()
    End Sub

    Public Sub Shed1(ByVal s As Single)
        Dim i As Single
        '---------------------------------------------
        For i = -20 To 20 Step s / 4
            DrawLineInt(-20, 15, -i, -15, Color.White, 1)
            Dim u As Single
            u = 3 * i / 4
            DrawLineInt(-20, 15, 20, CInt(u), Color.White, 1)
        Next
    End Sub
    Public Sub Shed2(ByVal s As Integer)
        Dim i As Single
        '---------------------------------------------
        For i = -20 To 20 Step s / 4
            DrawLineInt(20, -15, CInt(i), 15, Color.White, 1)
            Dim u As Single
            u = 3 * i / 4
            DrawLineInt(20, -15, -20, CInt(-u), Color.White, 1)
        Next
    End Sub

    Public Sub Shed3(ByVal s As Integer)
        Dim i As Single
        '----------------------------------------------
        For i = -20 To 20 Step s / 2
            DrawLineInt(-20, -15, CInt(-i), 15, Color.White, 1)
            DrawLineInt(20, 15, CInt(i), -15, Color.White, 1)
            Dim u As Single
            u = 3 * i / 4
            DrawLineInt(-20, -15, 20, CInt(-u), Color.White, 1)
            DrawLineInt(20, 15, -20, CInt(u), Color.White, 1)
        Next
    End Sub

End Module
