''' <summary>
''' Converts between two text forms of coloured line segments, draws them on Form2's picture box,
''' and merges or subtracts segments. DrawLines reads point form "[color](x1,y1)(x2,y2)..." and
''' draws each segment. LineExpresion turns point form into element form "[color](slope num,slope
''' den,intercept num,intercept den)(xstart,xend)", with x values in tenths. LineIntegration, Togo
''' and DomainTogo join collinear pieces, and RemoveLine with DomainCut takes one segment out of the
''' others. MakeOutData turns element form back into point form, so the element functions expect
''' text built by LineExpresion.
''' </summary>
Module Module1
    Public KomaSu As Integer
    Public KomaNo As Integer
    Public OpenCheck As Boolean
    Public MyFolder_Val As String = "."
    ''' <summary>
    ''' Open_Help starts this name as given, so a relative name is looked up from the process's
    ''' current directory.
    ''' </summary>
    Public HelpHtmlFile As String = "平面座標の図形2 Help.mht"
    Public PosForm1Left As Integer = 770 '位置はスクリーン毎に異なる
    Public PosForm1Top As Integer = 350
    Public PosForm2Left As Integer = 0
    Public PosForm2Top As Integer = 0
    Public DlogLeft As Integer = 80
    Public DlogTop As Integer = 430
    Public Dlog3Left As Integer = 80
    Public Dlog3Top As Integer = 650
    ''' <summary>
    ''' Inside DrawFigure the parameter of the same name hides this field, so drawing neither reads
    ''' nor changes it.
    ''' </summary>
    Public FigureData As String = ""
    Public EndCheck As Boolean = False '終了ボタンを押されたかのチェック
    '-----図を消す---
    Public Sub ClearScreen()
        Dim PicImageRect As Rectangle
        Dim CopyImage As Image
        Dim pic As Graphics
        Dim ImgAttri As New System.Drawing.Imaging.ImageAttributes
        pic = Form2.PictureBox1.CreateGraphics
        CopyImage = Form2.PictureBox1.BackgroundImage
        ' Copying the background image over the whole 810 by 610 area at one to one pixels covers
        ' every line drawn earlier through CreateGraphics, because the control does not keep such
        ' drawing.
        PicImageRect = New Rectangle(0, 0, 810, 610)
        pic.DrawImage(CopyImage, PicImageRect, 0, 0, 810, 610, _
                     GraphicsUnit.Pixel, ImgAttri)
        ' Disposing flushes the drawing: under Mono the image shows on screen only then.
        pic.Dispose()
        ImgAttri.Dispose()
    End Sub
    '-------ひとつの図形を描く-------
    Public Sub DrawFigure(ByVal FigureData As String)
        DrawLines(FigureData)
    End Sub
    '-----一つの線を書く-------色分け
    Public Sub DrawLines(ByVal Data As String)
        Dim I, R As Integer
        Dim X1, Y1, X2, Y2 As Integer
        Dim Iro As Color = Color.Black
        X2 = 0 : Y2 = 0
        ' Each pass takes one "[color](x1,y1)(x2,y2)" element off the front of Data and draws it;
        ' for "[Red](1,2)(3,4)" it reads Red, "1,2" and "3,4" and leaves Data empty, which ends
        ' the loop.
        Do While Data <> ""
            I = InStr(Data, "[")
            R = InStr(Data, "]")
            ' Mid starts at 2, so the colour name comes out right only while "[" is the first
            ' character of Data.
            Iro = TransColorIN(Mid(Data, 2, R - I - 1))
            ' Each search starts after the previous closing bracket, so the second point is found
            ' after the first.
            I = InStr(R, Data, "(")
            R = InStr(I, Data, ")")
            Call PicupCoodinate(Mid(Data, I + 1, R - I - 1), X1, Y1)
            I = InStr(R + 1, Data, "(")
            R = InStr(I, Data, ")")
            Call PicupCoodinate(Mid(Data, I + 1, R - I - 1), X2, Y2)
            ' Cutting through the second ")" leaves the next element at position 1, which the Mid
            ' above relies on.
            Data = Right(Data, Len(Data) - R)
            Call Module1.DrawLineInt(X1, Y1, X2, Y2, Iro, 3)
        Loop
    End Sub
    '-----座標を座標値に変換-------
    Public Sub PicupCoodinate(ByVal Zahyo As String, ByRef x As Integer, ByRef y As Integer)
        Dim I As Integer
        I = InStr(Zahyo, ",")
        ' Values are scaled to tenths and stored as Integer: "1.5,-2" gives x=15 and y=-20, and
        ' digits past one decimal are rounded away.
        x = Val(Left(Zahyo, I - 1)) * 10
        y = Val(Right(Zahyo, Len(Zahyo) - I)) * 10
    End Sub
    '-----ひとつの線を描く----
    Public Sub DrawLineInt(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, _
                           ByVal Iro As Color, ByVal Thick As Integer)
        Dim pen As New Pen(Iro, Thick)
        Dim midX, MidY As Integer
        ' The origin sits at pixel (405,306) with 2 pixels per tenth and y growing upward; with
        ' the factor 10 from PicupCoodinate one unit is 20 pixels, so the point (1,2), in tenths
        ' (10,20), lands on pixel (425,266).
        midX = 405 : MidY = 306
        Dim g As Graphics = Form2.PictureBox1.CreateGraphics
        g.DrawLine(pen, midX + 2 * x1, MidY - 2 * y1, midX + 2 * x2, MidY - 2 * y2)
        g.Dispose()
        pen.Dispose()
    End Sub
    '-----色を色データへ変換------
    Public Function TransColorIN(ByVal Col As String) As Color
        ' Narrow and Lowercase let full-width or upper-case spellings such as "RED" hit the
        ' lower-case cases; any other name, empty included, gives Black.
        Col = StrConv(Col, VbStrConv.Narrow + VbStrConv.Lowercase)
        Select Case Col
            Case "red"
                Return Color.Red
            Case "yellow"
                Return Color.Yellow
            Case "green"
                Return Color.Green
            Case "blue"
                Return Color.Blue
            Case "cyan"
                Return Color.Cyan
            Case "brown"
                Return Color.Brown
            Case "purple"
                Return Color.Purple
            Case "orange"
                Return Color.Orange
            Case Else
                Return Color.Black
        End Select
    End Function
    '-----色データを色に変換-----
    Public Function TransColorOUT(ByVal Col As String) As String
        ' Only exact kanji or kana names match, and they map to the English names TransColorIN
        ' reads; anything else gives "Black".
        Select Case Col
            Case "赤色", "あか"
                Return "Red"
            Case "黄色", "きいろ"
                Return "Yellow"
            Case "緑色", "みどり"
                Return "Green"
            Case "青色", "あお"
                Return "Blue"
            Case "水色", "みずいろ"
                Return "Cyan"
            Case "茶色", "ちゃいろ"
                Return "Brown"
            Case "紫色", "むらさき"
                Return "Purple"
            Case "橙色", "だいだい", "オレンジ"
                Return "Orange"
            Case "白色", "しろ"
                Return "White"
            Case Else
                Return "Black"
        End Select
    End Function
    '------Help画面を開く
    Public Sub Open_Help()
        Dim myProcess As New System.Diagnostics.Process
        myProcess.StartInfo.FileName = HelpHtmlFile
        myProcess.Start()
    End Sub
    '-----座標データを要素座標データに変換-----
    Public Function LineExpresion(ByVal FData As String) As String
        Dim I, J, K As Integer
        Dim Sdata As String
        ' Sdata keeps the "[color]" marker, K is the ")" that closes the second point, and
        ' MakeInnerData converts "(x1,y1)(x2,y2)"; "[Red](0,1)(2,5)" becomes
        ' "[Red](2,1,1,1)(0,20)".
        I = InStr(FData, "[") : LineExpresion = ""
        Do While I <> 0
            J = InStr(I, FData, "(")
            Sdata = Mid(FData, I, J - I)
            K = InStr(InStr(J + 1, FData, "("), FData, ")")
            ' Each MakeInnerData call also writes its points into Form1's text boxes, so after the
            ' loop they show the last segment.
            LineExpresion = LineExpresion & Sdata & MakeInnerData(Mid(FData, J, K - J + 1))
            I = InStr(K + 1, FData, "[")
        Loop
    End Function
    '-----座標データを代数式に変換-----
    Public Function MakeInnerData(ByVal PointData As String) As String
        Dim AY, A1, A2, Y1, K1, K2 As Integer
        Dim C1, C2, I, J As Integer
        Dim BX, BY As Object
        I = InStr(PointData, "(")
        J = InStr(I, PointData, ",")
        ' A1, A2, K1 and K2 are x1, y1, x2 and y2 in tenths; "(0,1)(2,5)" gives 0, 10, 20 and 50.
        A1 = 10 * Val(Mid(PointData, I + 1, J - I - 1))
        If A1 < 0 Then
            A1 = 0 - Int(0 - A1)
        Else
            A1 = Int(A1)
        End If
        ' The text box shows the coordinate rounded to one decimal.
        Form1.x1.Text = A1 / 10
        I = J + 1
        J = InStr(I, PointData, ")(")
        A2 = 10 * Val(Mid(PointData, I, J - I))
        If A2 < 0 Then
            A2 = 0 - Int(0 - A2)
        Else
            A2 = Int(A2)
        End If
        Form1.y1.Text = A2 / 10
        I = J + 2
        J = InStr(I, PointData, ",")
        K1 = 10 * Val(Mid(PointData, I, J - I))
        If K1 < 0 Then
            K1 = 0 - Int(0 - K1)
        Else
            K1 = Int(K1)
        End If
        Form1.x2.Text = K1 / 10
        I = J + 1
        J = InStr(I, PointData, ")")
        K2 = 10 * Val(Mid(PointData, I, J - I))
        If K2 < 0 Then
            K2 = 0 - Int(0 - K2)
        Else
            K2 = Int(K2)
        End If
        Form1.y2.Text = K2 / 10
        Y1 = K2 - A2
        AY = K1 - A1
        ' A vertical line is written as its y range with zero markers, then x twice: (1,0)(1,5)
        ' gives "(0,0,50,0)(10,10)". The trailing ",0)" is how CheckTate, Togo and RemoveLine spot
        ' vertical pieces, and the zero second field is how MakeZahyoData spots them.
        If A1 = K1 Then 'Y軸と並行な直線の場合
            Return "(" & A2 & ",0," & K2 & ",0)" & "(" & A1 & "," & K1 & ")"
        End If
        ' The slope is the reduced fraction Y1/AY of the tenth differences, with AY made positive
        ' and the sign kept in Y1; a horizontal line becomes 0/1. The same line therefore always
        ' gives the same text, which Togo and RemoveLine compare as strings.
        BX = GCM(Y1, AY)
        Y1 = Y1 / BX
        AY = AY / BX
        If Y1 * AY > 0 Then
            Y1 = Math.Abs(Y1)
            AY = Math.Abs(AY)
        End If
        If Y1 * AY < 0 Then
            Y1 = -1 * Math.Abs(Y1)
            AY = Math.Abs(AY)
        End If
        If Y1 = 0 Then
            AY = 1
        End If
        ' The intercept (y1*x2-y2*x1)/(x2-x1) in whole units becomes C1/C2, where the factor 10
        ' undoes the tenths; for (0,1)(2,5) it is 200/200, reduced to 1/1. C2 is never 0 here
        ' because A1<>K1, and an intercept of 0 becomes 0/1.
        C1 = A2 * K1 - K2 * A1
        C2 = 10 * (K1 - A1)
        BY = GCM(C1, C2)
        C1 = C1 / BY
        C2 = C2 / BY
        If C1 * C2 > 0 Then
            C1 = Math.Abs(C1)
            C2 = Math.Abs(C2)
        End If
        If C1 * C2 < 0 Then
            C1 = -1 * Math.Abs(C1)
            C2 = Math.Abs(C2)
        End If
        If C1 = 0 Then
            C2 = 1
        End If
        ' The x range is written low end first in tenths, so DomainTogo and DomainCut get
        ' ascending pairs; "(2,1,1,1)(0,20)" is y=2x+1 for x from 0 to 2.
        If A1 < K1 Then
            Return "(" & Y1 & "," & AY & "," & C1 & "," & C2 & ")" & "(" & A1 & "," & K1 & ")"
        Else
            Return "(" & Y1 & "," & AY & "," & C1 & "," & C2 & ")" & "(" & K1 & "," & A1 & ")"
        End If
    End Function
    '-----図形の統合-----
    Public Function LineIntegration(ByVal ExpZahyoData As String) As String
        Dim S, E As Integer
        Dim MaeLine, AtoLine As String '代数式座標e.g:[violet](20,0.5,60,40)(30,50)
        Dim TogoData As String
        LineIntegration = ""
        ' The first element becomes MaeLine and is tried against each later element with Togo. On
        ' a merge the result replaces the partner in the remainder and MaeLine is dropped, so
        ' merges can chain. An element with no partner goes straight to the result.
        S = InStr(1, ExpZahyoData, "[")
        Do While S <> 0
            ' E is the ")" closing the domain pair; Left(…,E) relies on the remainder starting
            ' with "[".
            E = InStr(InStr(S, ExpZahyoData, ")") + 1, ExpZahyoData, ")")
            MaeLine = Left(ExpZahyoData, E) '最初の座標データを取りだす
            ExpZahyoData = Right(ExpZahyoData, Len(ExpZahyoData) - E) '最初の座標データを削除
            S = InStr(1, ExpZahyoData, "[")
            If S = 0 Then '最後の図
                LineIntegration = LineIntegration & MaeLine
                Exit Do
            End If
' After a failed Togo the code jumps back here to try the next element against the same MaeLine.
Hireki:     E = InStr(InStr(S, ExpZahyoData, ")") + 1, ExpZahyoData, ")")
            If E <> 0 Then
                AtoLine = Mid(ExpZahyoData, S, E - S + 1)
                TogoData = Togo(MaeLine, AtoLine)
                If TogoData = "" Then
                    S = InStr(S + 1, ExpZahyoData, "[")
                    If S <> 0 Then GoTo Hireki
                    LineIntegration = LineIntegration & MaeLine
                Else
                    ' With data "A,B,C", where A merges with C, the remainder becomes "B,AC", and
                    ' B is then tried against the merged piece.
                    ExpZahyoData = Left(ExpZahyoData, S - 1) & _
                    TogoData & Right(ExpZahyoData, Len(ExpZahyoData) - E)
                End If
            End If
            If E = 0 Then Exit Do
            S = InStr(ExpZahyoData, "[")
        Loop
        Return LineIntegration
    End Function
    '-----2つの要素座標を統合
    Public Function Togo(ByVal MaeLine As String, ByVal AtoLine As String) As String
        Dim I, J As Integer
        Dim RDomain, IxPart, IPart, JxPart, JPart As String
        Dim RData, IData, JData As String
        ' IPart is the marker and coefficient group up to the first ")", and IxPart is the domain
        ' pair; taking J-I+1 characters from the left assumes "[" is at position 1.
        Togo = "" : I = InStr(MaeLine, "[") : IxPart = ""
        J = InStr(MaeLine, ")")
        IPart = Left(MaeLine, J - I + 1) : IxPart = Right(MaeLine, Len(MaeLine) - J)
        I = InStr(AtoLine, "[")
        J = InStr(AtoLine, ")")
        JPart = Left(AtoLine, J - I + 1) : JxPart = Right(AtoLine, Len(AtoLine) - J)
        ' With the same colour and the same line text only the domains join:
        ' "[Red](2,1,1,1)(0,20)" and "[Red](2,1,1,1)(20,40)" give "[Red](2,1,1,1)(0,40)", while
        ' ranges that do not meet give "".
        If IPart = JPart Then
            RDomain = DomainTogo(IxPart, JxPart)
            If RDomain = "" Then
                Return ""
            Else
                Return IPart & DomainTogo(IxPart, JxPart)
            End If
        End If
        ' Vertical pieces carry their y range in the coefficient group, so they differ there; they
        ' join when both groups end in ",0)" and the x pair and the colour marker are equal.
        If Right(IPart, 3) = ",0)" And Right(IPart, 3) = Right(JPart, 3) Then
            If IxPart = JxPart Then
                If Left(IPart, InStr(IPart, "]")) = Left(JPart, InStr(JPart, "]")) Then
                    I = InStr(IPart, "(")
                    J = InStr(I + 1, IPart, ",")
                    ' The first and third fields give the y range: "[Red](0,0,50,0)" yields
                    ' "(0,50)".
                    RData = Mid(IPart, I, J - I)
                    I = InStr(J + 1, IPart, ",")
                    J = InStr(I + 1, IPart, ",")
                    RData = RData & Mid(IPart, I, J - I) & ")"
                    I = InStr(JPart, "(")
                    J = InStr(I + 1, JPart, ",")
                    IData = Mid(JPart, I, J - I)
                    I = InStr(J + 1, JPart, ",")
                    J = InStr(I + 1, JPart, ",")
                    IData = IData & Mid(JPart, I, J - I) & ")"
                    RDomain = DomainTogo(RData, IData)
                    If RDomain = "" Then
                        Return ""
                    Else
                        I = InStr(RDomain, ",")
                        ' The joined range is rebuilt into a vertical group: "(0,80)" becomes
                        ' "(0,0,80,0)", so pieces with y ranges 0 to 50 and 50 to 80 at x pair
                        ' (10,10) give "[Red](0,0,80,0)(10,10)".
                        JData = Left(RDomain, I) & "0,"
                        J = InStr(I + 1, RDomain, ")")
                        JData = JData & Mid(RDomain, I + 1, J - I - 1) & ",0)"
                        I = InStr(IPart, "]")
                        Return Left(IPart, I) & JData & IxPart
                    End If
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function
    '-----定義域の結合
    Public Function DomainTogo(ByVal IxPart As String, ByVal JxPart As String) As String
        Dim I, J As Integer
        Dim P1, P2, P3, P4 As Integer
        DomainTogo = ""
        I = InStr(IxPart, "(") : J = InStr(I + 1, IxPart, ",") : P1 = Val(Mid(IxPart, I + 1, J - I - 1))
        I = InStr(J + 1, IxPart, ")") : P2 = Val(Mid(IxPart, J + 1, I - J - 1))
        If P1 > P2 Then I = P1 : P1 = P2 : P2 = I
        I = InStr(JxPart, "(") : J = InStr(I + 1, JxPart, ",") : P3 = Val(Mid(JxPart, I + 1, J - I - 1))
        I = InStr(J + 1, JxPart, ")") : P4 = Val(Mid(JxPart, J + 1, I - J - 1))
        If P3 > P4 Then I = P3 : P3 = P4 : P4 = I
        ' Ranges that overlap or share an endpoint merge into their union, e.g. (0,20) and (20,50)
        ' give (0,50), and (0,100) and (20,50) give (0,100). Ranges that do not meet return "",
        ' which Togo treats as no merge.
        If P1 <= P3 And P3 <= P2 And P2 <= P4 Then
            Return "(" & P1 & "," & P4 & ")"
        ElseIf P1 <= P3 And P4 < P2 Then
            Return "(" & P1 & "," & P2 & ")"
        ElseIf P3 < P1 And P1 <= P4 And P4 <= P2 Then
            Return "(" & P3 & "," & P2 & ")"
        ElseIf P3 < P1 And P2 < P4 Then
            Return "(" & P3 & "," & P4 & ")"
        End If
    End Function
    '-----図形GCの要素線からFGを削除-----
    Public Function RemoveLine(ByVal ExpData As String, ByVal RMLine As String) As String
        Dim Sdata, Cdata, OneLine, OneTatePart, Temp As String
        Dim S, E, Ipos, Jpos, Kpos As Integer
        Dim KxPart, RxPart, KPart, RPart, RDomain, RMLinePart As String
        Dim RMRPart, RMKPart As String
        Sdata = "" : OneLine = ""
        ' RMLine is split into its coefficient group RMLinePart and its domain RxPart. Its colour
        ' marker is thrown away, so elements of any colour can match.
        Temp = "" : S = InStr(RMLine, "]")
        KxPart = Right(RMLine, Len(RMLine) - S) : S = InStr(KxPart, ")")
        RMLinePart = Left(KxPart, S) : RxPart = Right(KxPart, Len(KxPart) - S)
        ' S is found once; each pass trims ExpData from the front, so every element is expected to
        ' start at this same position.
        S = InStr(ExpData, "[")
        ' The text from the last comma of the group is ",0)" only for a vertical removal line,
        ' which the first loop handles.
        If Right(RMLinePart, Len(RMLinePart) - InStrRev(RMLinePart, ",") + 1) = ",0)" Then
            Do While ExpData <> ""
                E = InStr(S, ExpData, ")") : OneLine = Mid(ExpData, S, E - S + 1)
                Kpos = InStr(S, ExpData, "]") : OneTatePart = Mid(ExpData, S, Kpos - S + 1)
                Ipos = InStr(E + 1, ExpData, ")") : Cdata = Mid(ExpData, E + 1, Ipos - E)
                ExpData = Right(ExpData, Len(ExpData) - Ipos)
                ' A vertical element matches when its x pair equals that of the removal line; its
                ' y range is then cut.
                If CheckTate(OneLine) And Cdata = RxPart Then
                    Ipos = InStrRev(OneLine, "](") : Jpos = InStr(Ipos, OneLine, ",")
                    RPart = Mid(OneLine, Ipos + 2, Jpos - Ipos - 2)
                    Ipos = InStr(Jpos + 1, OneLine, ",") : Jpos = InStr(Ipos + 1, OneLine, ",")
                    KPart = Mid(OneLine, Ipos + 1, Jpos - Ipos - 1)
                    ' Int compares the fields as numbers, and the swap orders the ranges as
                    ' DomainCut expects.
                    If Int(RPart) > Int(KPart) Then Temp = RPart : RPart = KPart : KPart = Temp
                    Ipos = InStr(1, RMLinePart, "(") : Jpos = InStr(Ipos + 1, RMLinePart, ",")
                    RMRPart = Mid(RMLinePart, Ipos + 1, Jpos - Ipos - 1) '定義域開始点
                    Ipos = InStr(Jpos + 1, RMLinePart, ",") : Jpos = InStr(Ipos + 1, RMLinePart, ",")
                    RMKPart = Mid(RMLinePart, Ipos + 1, Jpos - Ipos - 1) '定義域終了点
                    If Int(RMRPart) > Int(RMKPart) Then Temp = RMRPart : RMRPart = RMKPart : RMKPart = Temp
                    RDomain = DomainCut("(" & RPart & "," & KPart & ")", "(" & RMRPart & "," & RMKPart & ")")
                    If RDomain = "Cut" Then '切断
                        ' A fully covered element is dropped: Continue Do skips adding it to
                        ' Sdata.
                        Continue Do
                    ElseIf RDomain = "" Then 'ゴミ
                        OneLine = OneLine & Cdata
                    Else
                        Ipos = InStr(RDomain, ")(")
                        If Ipos > 0 Then
                            ' The two remaining y ranges are rebuilt as separate vertical elements
                            ' with the original marker and x pair.
                            OneLine = OneTatePart & MakePart(Left(RDomain, Ipos)) & Cdata
                            OneLine = OneLine & OneTatePart & MakePart(Right(RDomain, Len(RDomain) - Ipos)) & Cdata '分割
                        Else
                            OneLine = OneTatePart & MakePart(RDomain) & Cdata
                        End If
                    End If
                    Sdata = Sdata & OneLine
                Else
                    Sdata = Sdata & OneLine & Cdata
                End If
            Loop
            Return Sdata
        End If
        Do While ExpData <> ""
            Kpos = InStr(ExpData, "]") : OneTatePart = Mid(ExpData, S, Kpos - S + 1)
            E = InStr(ExpData, ")") : OneLine = Mid(ExpData, S, E - S + 1)
            Ipos = InStr(E + 1, ExpData, ")") : Cdata = Mid(ExpData, E + 1, Ipos - E)
            ExpData = Right(ExpData, Len(ExpData) - Ipos)
            ' A non-vertical element matches only if its coefficient group equals the removal
            ' line's; its marker is its own, so colour plays no part.
            If Not CheckTate(OneLine) And OneLine = OneTatePart & RMLinePart Then
                ' Domains from MakeInnerData are already ascending, so they go in unsorted:
                ' removing (5,10) from "[Red](2,1,1,1)(0,20)" leaves
                ' "[Red](2,1,1,1)(0,5)[Red](2,1,1,1)(10,20)".
                RDomain = DomainCut(Cdata, RxPart)
                ' The empty branch appends nothing, which removes the element.
                If RDomain = "Cut" Then '切断
                Else
                    If RDomain = "" Then 'ゴミ
                        Sdata = Sdata & OneLine & Cdata
                    Else
                        Jpos = InStr(RDomain, ")(")
                        If Jpos > 0 Then
                            Sdata = Sdata & OneLine & Left(RDomain, Jpos) & OneLine & Right(RDomain, Len(RDomain) - Jpos)
                        Else
                            Sdata = Sdata & OneLine & RDomain
                        End If
                    End If
                End If
            Else
                Sdata = Sdata & OneLine & Cdata
            End If
        Loop
        Return Sdata
    End Function
    '-----縦の要素線かどうかのチェック-----
    Public Function CheckTate(ByVal Shiki As String) As Boolean
        Dim I As Integer
        ' This is true whenever ",0)" appears anywhere in Shiki. RemoveLine passes only a marker
        ' with its group, and MakeInnerData never ends a non-vertical group with 0.
        I = InStrRev(Shiki, ",0)")
        If I > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    '-----SubPartを座標式へ 入力例:Subpart=(2,3),=>(2,0,3,0)
    Public Function MakePart(ByVal SubPart As String) As String
        Dim Ipos, Jpos As Integer
        Dim X, Y As String
        Dim KyokuPos As Integer
        ' A y range becomes a vertical coefficient group with the same layout as MakeInnerData's
        ' vertical case.
        Ipos = InStr(SubPart, "(")
        Jpos = InStr(Ipos, SubPart, ",")
        X = Mid(SubPart, Ipos + 1, Jpos - Ipos - 1)
        KyokuPos = InStr(Jpos + 1, SubPart, ")")
        Y = Mid(SubPart, Jpos + 1, KyokuPos - Jpos - 1)
        Return "(" & X & ",0," & Y & ",0)"
    End Function
    '-----定義域を他の定義域で切る
    Public Function DomainCut(ByVal ExPart As String, ByVal RxPart As String) As String
        Dim I, J As Integer
        Dim P1, P2, P3, P4 As Integer
        DomainCut = ""
        ' P1 to P2 is the range being kept and P3 to P4 the part to take out; neither is sorted
        ' here, so callers pass ascending pairs.
        I = InStr(ExPart, "(") : J = InStr(I + 1, ExPart, ",") : P1 = Val(Mid(ExPart, I + 1, J - I - 1))
        I = InStr(J + 1, ExPart, ")") : P2 = Val(Mid(ExPart, J + 1, I - J - 1))
        I = InStr(RxPart, "(") : J = InStr(I + 1, RxPart, ",") : P3 = Val(Mid(RxPart, I + 1, J - I - 1))
        I = InStr(J + 1, RxPart, ")") : P4 = Val(Mid(RxPart, J + 1, I - J - 1))
        ' Something is removed only when the cut lies inside the kept range and shares its start,
        ' its end or neither: (0,100) cut by (0,30) gives (30,100), by (0,100) "Cut", by (70,100)
        ' (0,70), and by (20,50) "(0,20)(50,100)". A cut that starts before P1 or runs past P2
        ' returns "", and the callers then keep the element unchanged.
        If P1 = P3 And P4 < P2 Then
            Return "(" & P4 & "," & P2 & ")"
        ElseIf P1 = P3 And P4 = P2 Then
            Return "Cut"
        ElseIf P1 < P3 And P4 = P2 Then
            Return "(" & P1 & "," & P3 & ")"
        ElseIf P1 < P3 And P4 < P2 Then
            Return "(" & P1 & "," & P3 & ")(" & P4 & "," & P2 & ")"
        End If
    End Function
    '-----外部データを作る
    Public Function MakeOutData(ByVal Expdata As String) As String
        Dim FigurePart, GroupMarker, OneZahyoData As String
        Dim S, E As Integer
        ' Each element keeps its "[color]" marker and has the rest rewritten as two points; the
        ' next search starts after the domain pair.
        MakeOutData = "" : S = InStr(Expdata, "[")
        Do While S <> 0
            E = InStr(InStr(S, Expdata, ")") + 1, Expdata, ")")
            FigurePart = Mid(Expdata, S, E - S + 1) '座標データを取りだす
            GroupMarker = Left(FigurePart, InStr(FigurePart, "]"))
            OneZahyoData = MakeZahyoData(Right(FigurePart, Len(FigurePart) - Len(GroupMarker)))
            MakeOutData = MakeOutData & GroupMarker & OneZahyoData
            S = InStr(E + 1, Expdata, "[")
        Loop
    End Function
    '-----一つの座標データを作る
    Public Function MakeZahyoData(ByVal ExpData As String) As String
        ' x0/y0 is the slope, A/C the intercept, and i and Dt the x range in tenths, read in
        ' MakeInnerData's field order.
        Dim x0, y0, A, C, i, Bunshi, Bunbo, Dt As Integer
        Dim I1, I2 As Integer
        Dim Yakusu As Integer
        Dim SY, CY As Single
        I1 = InStr(ExpData, "(")
        I2 = InStr(I1, ExpData, ",")
        x0 = Mid(ExpData, I1 + 1, I2 - I1 - 1) '座標点下段Ｘ
        I1 = I2 + 1
        I2 = InStr(I1, ExpData, ",")
        y0 = Mid(ExpData, I1, I2 - I1) '上段一
        I1 = I2 + 1
        I2 = InStr(I1, ExpData, ",")
        A = Mid(ExpData, I1, I2 - I1) '上段二
        I1 = I2 + 1
        I2 = InStr(I1, ExpData, ")(")
        C = Mid(ExpData, I1, I2 - I1) '上段三
        I1 = I2 + 2
        I2 = InStr(I1, ExpData, ",")
        i = Mid(ExpData, I1, I2 - I1) '上段四
        I1 = I2 + 1
        I2 = InStr(I1, ExpData, ")")
        Dt = Val(Mid(ExpData, I1, I2 - I1))
        ' y0 is 0 only for vertical groups, because MakeInnerData gives other lines a positive
        ' slope denominator, 1 for horizontal ones. Here x0 and A are the y range and i, Dt the x
        ' pair: "(0,0,50,0)(10,10)" gives "(1,0)(1,5)".
        If y0 = 0 Then
            Return "(" & Val(i) / 10 & "," & Val(x0) / 10 & ")" & "(" & Val(Dt) / 10 & "," & Val(A) / 10 & ")"
        Else
            ' Bunshi / Bunbo is y = (x0/y0)*(i/10) + A/C put over the single denominator
            ' 10*y0*C. E.g. (2,1,1,1)(0,20) gives 10/10 = 1 at the start and
            ' (2*1*20+10)/10 = 5 at the end, i.e. points (0,1) and (2,5).
            Bunshi = x0 * C * i + y0 * A * 10 : Bunbo = 10 * y0 * C
            Yakusu = GCM(Math.Abs(Bunshi), Math.Abs(Bunbo))
            Bunshi = Bunshi / Yakusu
            Bunbo = Bunbo / Yakusu
            SY = Bunshi / Bunbo
            Bunshi = x0 * C * Dt + y0 * A * 10 : Bunbo = 10 * y0 * C
            Yakusu = GCM(Math.Abs(Bunshi), Math.Abs(Bunbo))
            CY = Bunshi / Bunbo
            ' Str puts a leading space before non-negative numbers, so the text reads "(0, 1)(2,
            ' 5)"; Val in PicupCoodinate skips those blanks when it reads the text back.
            Return "(" & Val(i) / 10 & "," & Str(SY) & ")" & "(" & Val(Dt) / 10 & "," & Str(CY) & ")"
        End If
    End Function
    '-----最大公約数
    Public Function GCM(ByVal d As Integer, ByVal e As Integer) As Integer
        Dim a As Long
        ' Repeated subtraction on the absolute values finds the greatest common divisor:
        ' GCM(40,20) leaves a=b=20 on its second pass. A zero input returns 1, so callers dividing
        ' by the result keep their values.
        Dim b As Long = Math.Abs(d), c As Long = Math.Abs(e)
        If b = 0 Or c = 0 Then
            GCM = 1
        Else
            Do
                a = b : b = c
                If a < b Then c = a : a = b : b = c
                c = a - b
            Loop Until a = b
            GCM = a
        End If
        Return GCM
    End Function
    '-----ボタン色を戻す-----
    Public Sub ButtonChange(ByVal Top As Boolean, ByVal Mae As Boolean, _
                            ByVal Ushiro As Boolean, ByVal Last As Boolean)
        ' True shows a highlight colour and False Transparent; the Ushiro flag drives TugiButton.
        If Top Then
            Form1.TopButton.ForeColor = Color.SlateBlue
        Else
            Form1.TopButton.ForeColor = Color.Transparent
        End If
        If Mae Then
            Form1.MaeButton.ForeColor = Color.MediumVioletRed
        Else
            Form1.MaeButton.ForeColor = Color.Transparent
        End If
        If Ushiro Then
            Form1.TugiButton.ForeColor = Color.MediumVioletRed
        Else
            Form1.TugiButton.ForeColor = Color.Transparent
        End If
        If Last Then
            Form1.LastButton.ForeColor = Color.SlateBlue
        Else
            Form1.LastButton.ForeColor = Color.Transparent
        End If
    End Sub
    '-----値をInitKomaNoにて初期設定する(入力例：Dataz[Black](16,0)(45,90)[Blue]---
    Public Function InitJyunHyoji(ByVal Data As String) As Integer
        Dim Ipos, KomaNo As Integer
        ' Counts every "]" before the final character, since the search starts at Len-1 and skips
        ' a "]" in the last place. The heading's example gives 1, and
        ' "[Red](1,2)(3,4)[Blue](5,6)(7,8)" gives 2. The local KomaNo hides the module field,
        ' which stays unchanged.
        Ipos = InStrRev(Data, "]", Len(Data) - 1) : KomaNo = 0
        Do Until Ipos = 0
            Ipos = InStrRev(Data, "]", Ipos - 1)
            KomaNo = KomaNo + 1
        Loop
        Return KomaNo '解答値
    End Function
End Module
