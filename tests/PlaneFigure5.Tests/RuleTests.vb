''' <summary>
''' The rules the control panel's tasks rest on: erasing, the checks of the boxes, rounding, and
''' the file helpers.
''' </summary>
Public Class RuleTests
    Private ReadOnly F1 As Form1 = My.MyProject.Forms.Form1

    ''' <summary>Erases Line from Figure the way 消去 does; the figure is unchanged when nothing matches.</summary>
    Private Shared Function EraseLine(ByVal Figure As String, ByVal Line As String) As String
        Dim Joined As String = LineIntegration(LineExpresion(Figure))
        Dim Cut As String = RemoveLine(Joined, LineExpresion("[]" & Line))
        If Cut = Joined Then Return Figure
        Return MakeOutData(Cut)
    End Function

    <Fact>
    Public Sub ErasingRemovesWholeOrPartOfALineOfOneColour()
        ' a whole segment, given end first
        Assert.Equal("", EraseLine("[Red](0,0)(2,3)", "(2,3)(0,0)"))
        ' part of a sloped segment
        Assert.Equal("[Red](2, 3)(4, 6)", EraseLine("[Red](0,0)(4,6)", "(0,0)(2,3)"))
        ' across two joined collinear segments of one colour, but not of two colours
        Assert.Equal("[Red](0, 0)(1, 1.5)[Red](3, 4.5)(4, 6)", EraseLine("[Red](0,0)(2,3)[Red](2,3)(4,6)", "(1,1.5)(3,4.5)"))
        Assert.Equal("[Red](0,0)(2,3)[Blue](2,3)(4,6)", EraseLine("[Red](0,0)(2,3)[Blue](2,3)(4,6)", "(1,1.5)(3,4.5)"))
        ' a whole line holding a shorter segment of its colour
        Assert.Equal("", EraseLine("[Red](-10,0)(10,0)[Red](-5,0)(5,0)", "(-10,0)(10,0)"))
        ' a vertical segment
        Assert.Equal("[Red](1,0)(1,1)[Red](1,2)(1,5)", EraseLine("[Red](1,0)(1,5)", "(1,1)(1,2)"))
        ' a line that is not in the figure
        Assert.Equal("[Red](0,0)(2,3)", EraseLine("[Red](0,0)(2,3)", "(5,5)(6,6)"))
    End Sub

    <Fact>
    Public Sub CheckSakujyoDataAnswersForTheFourBoxes()
        If Not F1.Visible Then F1.Show()
        F1.x1.Text = "1" : F1.y1.Text = "2" : F1.x2.Text = "3" : F1.y2.Text = "4"
        Assert.Equal(" 0", F1.CheckSakujyoData())
        F1.y1.Text = "" : F1.y2.Text = ""
        Assert.Equal(" [始点の y 座標] [終点の y 座標]" & vbCrLf & vbCrLf & "を設定してください。", F1.CheckSakujyoData())
        F1.x1.Text = "1" : F1.y1.Text = "1" : F1.x2.Text = "1" : F1.y2.Text = "1"
        Assert.Equal(" 始点と終点が同じ点( 1 , 1 )の指定は、線分として扱えません。", F1.CheckSakujyoData())
        F1.x1.Text = "" : F1.y1.Text = "" : F1.x2.Text = "" : F1.y2.Text = ""
        Assert.Equal(" 線分の 始点 と 終点 の座標" & vbCrLf & vbCrLf & "を設定してください。", F1.CheckSakujyoData())
    End Sub

    <Fact>
    Public Sub ShisyaGonyuKeepsOneDecimalOnBothSides()
        Assert.Equal({"2.3", "-2.3", "1.1", "0"}, {F1.ShisyaGonyu("2.34"), F1.ShisyaGonyu("-2.34"), F1.ShisyaGonyu("1.1"), F1.ShisyaGonyu("abc")})
    End Sub

    <Fact>
    Public Sub CutDuplicationsKeepsTheLastOfARepeatedSegment()
        Assert.Equal("[L](3,4)(1,2)", CutDuplications("[L](1,2)(3,4)[L](3,4)(1,2)"))
        Assert.Equal("[Blue](1,1)(4,4)[Red](0,0)(2,3)", CutDuplications("[Red](0,0)(2,3)[Blue](1,1)(4,4)[Red](0,0)(2,3)"))
        ' a segment whose two points are equal
        Assert.Equal("[L](0,0)(2,2)[L](1,1)(1,1)", CutDuplications("[L](1,1)(1,1)[L](0,0)(2,2)[L](1,1)(1,1)"))
    End Sub

    <Fact>
    Public Sub SameNameInLooksAfterEachColon()
        Assert.True(SameNameIn(":Z-1.txt:Z-2.txt", "Z-1"))
        Assert.False(SameNameIn(":Z-1.txt:Z-2.txt", "z-1"))
        Assert.False(SameNameIn("Z-1.txt:Z-2.txt", "Z-1"))
    End Sub

    <Fact>
    Public Sub InitJyunHyojiCountsTheSegments()
        Assert.Equal(2, InitJyunHyoji("[Red](0,0)(2,3)[Black](2,3)(4,5)"))
        Assert.Equal(0, InitJyunHyoji(""))
    End Sub
End Class
