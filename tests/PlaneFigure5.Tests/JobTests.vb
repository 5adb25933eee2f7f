' All tests share the program's forms and Module1.FigureData, so they run one at a time on one
' thread (the default form instances of My.Forms belong to the thread that makes them).
<Assembly: CollectionBehavior(DisableTestParallelization:=True, MaxParallelThreads:=1)>

''' <summary>
''' One test for each task of the control panel, through Form1's own buttons, boxes, mode list
''' and tabs.
''' </summary>
Public Class JobTests
    ''' <summary>
    ''' This is the default Form1 instance, the same one the program's modules use, so buttons
    ''' clicked here change the shared FigureData and flags.
    ''' </summary>
    Private ReadOnly F1 As Form1 = My.MyProject.Forms.Form1

    Public Sub New()
        If Not F1.Visible Then F1.Show()
        ' xUnit builds a new instance for each test, so every test starts from an empty figure,
        ' while the form stays open between tests.
        FigureData = ""
    End Sub

    Private Sub SetPoints(ByVal x1 As String, ByVal y1 As String, ByVal x2 As String, ByVal y2 As String)
        F1.x1.Text = x1 : F1.y1.Text = y1 : F1.x2.Text = x2 : F1.y2.Text = y2
    End Sub

    ''' <summary>Mode 画像を変形する with the given tab, starting from FigureData = Figure.</summary>
    Private Sub Transform(ByVal Tab As TabPage, ByVal Figure As String)
        ' Index 2 is the transform mode named in the summary; the tab then picks which transform
        ' the buttons apply.
        F1.ModeListBox.SelectedIndex = 2
        F1.TabControl1.SelectedTab = Tab
        FigureData = Figure
    End Sub

    <Fact>
    Public Sub StartOpensThePlaneWithItsBackground()
        Dim F2 As Form2 = My.MyProject.Forms.Form2
        Assert.True(F2.Visible)
        Assert.Equal(New Size(810, 610), F2.PictureBox1.BackgroundImage.Size)
    End Sub

    <Fact>
    Public Sub MakeAddsSegmentsAndNextLineCarriesTheEndPoint()
        ' Index 1 is the drawing mode; NextLine adds the segment and makes its end point the next
        ' start point.
        F1.ModeListBox.SelectedIndex = 1
        F1.ColorBox.Text = "赤色"
        SetPoints("0", "0", "2", "3")
        F1.NextLine.PerformClick()
        Assert.Equal("[Red](0,0)(2,3)", FigureData)
        Assert.Equal({"2", "3", ""}, {F1.x1.Text, F1.y1.Text, F1.x2.Text})

        F1.ColorBox.Text = "黒色"
        F1.x2.Text = "4" : F1.y2.Text = "5"
        F1.DrawButton.PerformClick()
        Assert.Equal("[Red](0,0)(2,3)[Black](2,3)(4,5)", FigureData)
        ' Drawing leaves SaveCheck False, so the figure counts as unsaved.
        Assert.False(SaveCheck)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSegmentGivenInEitherOrder()
        F1.ModeListBox.SelectedIndex = 1
        FigureData = "[Red](0,0)(2,3)[Black](2,3)(4,5)"
        SetPoints("4", "5", "2", "3")
        ' The points are given end first, (4,5) then (2,3), and they still remove the black
        ' segment (2,3)(4,5).
        F1.DeleteButton.PerformClick()
        Assert.Equal("[Red](0,0)(2,3)", FigureData)
        Assert.Equal("", F1.x2.Text)

        ' after a move, whose points carry the blanks of Str
        Transform(F1.平行移動, "[Red](0,0)(2,3)")
        F1.YokoTextBox.Text = "1" : F1.TateTextBox.Text = "0"
        F1.HeikoIdoButton.PerformClick()
        F1.ModeListBox.SelectedIndex = 1
        ' Moving by (1,0) turns (0,0)(2,3) into (1,0)(3,3), which these boxes name.
        SetPoints("1", "0", "3", "3")
        F1.DeleteButton.PerformClick()
        Assert.Equal("", FigureData)
    End Sub

    <Fact>
    Public Sub EraseCutsAPieceOutOfASegment()
        ' Index 0 is the erase mode, where DrawButton erases the given piece.
        F1.ModeListBox.SelectedIndex = 0
        FigureData = "[Red](0,0)(10,0)"
        SetPoints("2", "0", "5", "0")
        F1.DrawButton.PerformClick()
        ' The cut pieces are written with ", " between the coordinates, unlike the figure given.
        Assert.Equal("[Red](0, 0)(2, 0)[Red](5, 0)(10, 0)", FigureData)
    End Sub

    <Fact>
    Public Sub MoveShiftsEveryPoint()
        Transform(F1.平行移動, "[Red](0,0)(2,3)")
        F1.YokoTextBox.Text = "1.5"
        F1.TateTextBox.Text = "-2"
        F1.HeikoIdoButton.PerformClick()
        ' A shift of (1.5,-2) sends (0,0) to (1.5,-2) and (2,3) to (3.5,1).
        Assert.Equal({1.5, -2, 3.5, 1}, Numbers(FigureData))
    End Sub

    <Fact>
    Public Sub RotateTurnsClockwiseAboutTheOrigin()
        Transform(F1.回転移動, "[Red](0,1)(2,0)")
        F1.KaitenTextBox.Text = "90"
        F1.KaitenIdoButton.PerformClick()
        Dim P As Double() = Numbers(FigureData)
        Dim Expected As Double() = {1, 0, 0, -2}
        For I As Integer = 0 To 3
            ' A clockwise turn of 90 degrees sends (0,1) to (1,0) and (2,0) to (0,-2); the cosine
            ' and sine are not exact, so only three decimals are compared.
            Assert.Equal(Expected(I), P(I), 3)
        Next
    End Sub

    <Fact>
    Public Sub ScaleMultipliesByTheFraction()
        Transform(F1.拡大縮小, "[Red](2,4)(6,-2)")
        F1.BunshiTextBox.Text = "1"
        F1.BunboTextBox.Text = "2"
        F1.KakuSyukuButton.PerformClick()
        ' The fraction 1/2 sends (2,4) to (1,2) and (6,-2) to (3,-1).
        Assert.Equal({1, 2, 3, -1}, Numbers(FigureData))
    End Sub

    <Fact>
    Public Sub FlipChangesTheSignOfXOrY()
        Transform(F1.反転移動, "[Red](1,2)(-3,0)")
        F1.左右反転.PerformClick()
        Assert.Equal({-1, 2, 3, 0}, Numbers(FigureData))
        ' The flips add up, so the vertical flip acts on the figure that the horizontal flip has
        ' already changed.
        F1.上下反転.PerformClick()
        Assert.Equal({-1, -2, 3, 0}, Numbers(FigureData))
    End Sub

    <Fact>
    Public Sub StepThroughShowsTheSegmentsInOrder()
        Transform(F1.平行移動, "[Red](0,0)(1,1)[Blue](1,1)(2,0)[Black](2,0)(0,0)")
        ' Selecting this tab counts the three segments into KomaSu and starts KomaNo at the last
        ' one.
        F1.TabControl1.SelectedTab = F1.線分順に表示
        Assert.Equal({3, 3}, {KomaSu, KomaNo})
        F1.TopButton.PerformClick()
        Assert.Equal(1, KomaNo)
        F1.TugiButton.PerformClick()
        Assert.Equal(2, KomaNo)
        F1.MaeButton.PerformClick()
        Assert.Equal(1, KomaNo)
        F1.LastButton.PerformClick()
        Assert.Equal(3, KomaNo)
    End Sub

    <Fact>
    Public Sub SaveWritesTheFigureWithoutRepeatedSegments()
        ' A fresh folder keeps files from other tests out of the dialog's list.
        MyFolder_Val = DataFolder()
        FigureData = "[Red](0,0)(2,3)[Blue](1,1)(4,4)[Black](2,3)(0,0)"
        SaveCheck = False
        Dim D2 As Dialog2 = My.MyProject.Forms.Dialog2
        D2.Show()
        D2.TextBox1.Text = "tri"
        D2.OK_Button.PerformClick()
        ' The reversed (2,3)(0,0) repeats the first segment, so only its later copy is kept, and
        ' "tri" gains the "Z-" prefix.
        Assert.Equal("[Blue](1,1)(4,4)[Black](2,3)(0,0)", IO.File.ReadAllText(IO.Path.Combine(MyFolder_Val, "Z-tri.txt")))
        Assert.True(SaveCheck)
        Assert.Equal("tri.txt", F1.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub ReadListsTheFilesAndLoadsTheChosenFigure()
        MyFolder_Val = DataFolder()
        ' The file is written with a byte order mark, and the FigureData expected below shows that
        ' the mark is not kept. note.txt lacks the "Z-" prefix, so it must not be listed.
        IO.File.WriteAllText(IO.Path.Combine(MyFolder_Val, "Z-sq.txt"), "[Red](0,0)(0,2)[Red](0,2)(2,2)", New Text.UTF8Encoding(True))
        IO.File.WriteAllText(IO.Path.Combine(MyFolder_Val, "note.txt"), "-")
        Dim D1 As Dialog1 = My.MyProject.Forms.Dialog1
        D1.Show()
        ' The list is filled once the window manager has made the dialog active.
        Dim Limit As Date = Now.AddSeconds(10)
        ' The list is filled from Activated, so window messages are pumped for up to ten seconds
        ' until it appears.
        Do While D1.ListBox1.Items.Count = 0 AndAlso Now < Limit
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Assert.Equal({"Z-sq.txt"}, D1.ListBox1.Items.Cast(Of String)().ToArray())
        D1.ListBox1.SelectedIndex = 0
        D1.OK_Button.PerformClick()
        Assert.Equal("[Red](0,0)(0,2)[Red](0,2)(2,2)", FigureData)
        Assert.Equal("sq.txt", F1.TextBox1.Text)

        ' the digits 1619 are kept
        IO.File.WriteAllText(IO.Path.Combine(MyFolder_Val, "Z-far.txt"), "[Red](0,0)(1619,5)")
        Assert.Equal("[Red](0,0)(1619,5)", ReadFigureData(IO.Path.Combine(MyFolder_Val, "Z-far.txt")))
    End Sub

    ''' <summary>A new empty data folder, named with its trailing separator as GetFileNames leaves it.</summary>
    Private Shared Function DataFolder() As String
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(Folder)
        ' The separator is kept at the end, as the summary says GetFileNames leaves the folder
        ' name.
        Return Folder & IO.Path.DirectorySeparatorChar
    End Function

    ''' <summary>The coordinates of a figure in order, read as Val reads them.</summary>
    Friend Shared Function Numbers(ByVal Figure As String) As Double()
        ' Each match is an optional minus, any blanks, then digits, points, E or signs. The blanks
        ' are dropped before Val, so " 1.5" and "-2" both read as numbers.
        Return Text.RegularExpressions.Regex.Matches(Figure, "-? *[0-9.E+-]+").Cast(Of Text.RegularExpressions.Match)().Select(Function(M) Val(M.Value.Replace(" ", ""))).ToArray()
    End Function
End Class
