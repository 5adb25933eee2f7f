''' <summary>
''' Runs a line-drawing editor whose whole figure is held as text in FigureData: a run of segments,
''' each a bracketed colour tag followed by two points, such as "[5](1.5,2)(3,4)". The mode list
''' switches between erasing segments, building them from the four coordinate boxes, and
''' transforming them on tabs for shifting, rotating, scaling, flipping and stepping through the
''' segments in order. Edits rewrite FigureData as text, and the screen is then cleared and redrawn
''' with DrawFigure or DrawLines. OpenCheck marks an erase session that has removed something, and
''' SaveCheck marks whether there are changes to save, which the end button checks before closing.
''' </summary>
Public Class Form1

    '****************************************************************************
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '****************************************************************************
        ControlBox = Not (ControlBox)
        '
        ModeListBox.SelectedIndex = 0       '  描画モードを初期化 " $ 線分を消す "
        ' Only the four coordinate boxes become tab stops, and x1 is selected, to match the first
        ' mode chosen just above. The form is then placed at PosForm1Left and PosForm1Top.
        SetTabStopKomoku(True, False, False, False, False, False)
        '
        Me.Left = PosForm1Left
        Me.Top = PosForm1Top
        ModeListBox.ForeColor = Color.DarkGray
        ModeListBox.BackColor = Color.DarkGreen
        '
        OpenCheck = False
    End Sub

    Private Sub Form_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
    End Sub

    Private Sub Form1_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Form2 opens only once this form is on screen. The cursor then goes to the start x box so
        ' typing can begin at once.
        Form2.Show()
        x1.Focus()
    End Sub
    Private Sub Form1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Dropping TopMost when focus leaves lets other windows come in front of this one.
        TopMost = False
    End Sub
    Private Sub From1_最小化ボタン(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    '********************* 描画モードの選択  *******************     
    Private Sub ModeListBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModeListBox.SelectedValueChanged
        ' Each item's text begins with a full-width space, so every Case string must match it
        ' exactly. The transform choice shows the tab control and sets the tab stops for whichever
        ' tab is current, and it does not clear the coordinates.
        Select Case ModeListBox.SelectedItem
            Case "　線分を消す"
                TabControl1.Hide()
                SetTabStopKomoku(True, False, False, False, False, False)
                ' Switching into erase or build mode empties the coordinate boxes and redraws
                ' FigureData.
                InitZahyoAtai()
                DrawFigure(FigureData)
                x1.Focus()
            Case "　画像を作る"
                TabControl1.Hide()
                SetTabStopKomoku(True, True, False, False, False, False)
                InitZahyoAtai()
                DrawFigure(FigureData)
                x1.Focus()
            Case "　画像を変形する"     '  変形は線分順・回転・反転・拡大縮小
                SetTabStop(TabControl1.SelectedTab.Name)
                TabControl1.Show()
                YokoTextBox.Focus()
            Case Else
                MsgBox("ここは来ないはずです。", , "System Error")
        End Select
        '
        ChangePlayMode(ModeListBox.Text)
    End Sub

    ''' <summary>
    ''' Reconfigures the shared buttons for a mode. In erase mode the Draw button erases, and the
    ''' next-segment button becomes a taller completion button. Build mode restores both buttons and
    ''' shows the colour controls and DeleteButton. Any other text, including an empty selection,
    ''' only shows a prompt.
    ''' </summary>
    Public Sub ChangePlayMode(ByVal ModeWord As String)     ' ModeWord は画面・描画モードを示す
        Select Case ModeWord
            Case "　線分を消す"
                Label6.Hide()   '       " 線分の色 " 設定コントロールの無効化
                Label7.Hide()
                ColorBox.Hide()
                DrawButton.Text = "消　去"      '   " 描画 " ボタンを " 消 去 " に設定する. " 描画 " -> " 消 去 " 
                NextLine.Text = "完 了"          ' " 次の線分  " -> " 完 了 " 
                NextLine.Height = 79
                DeleteButton.Hide()
            Case "　画像を作る"
                ' "  線分の色 " 設定コントロールの有効化
                Label6.Show()
                Label7.Show()
                ColorBox.Show()
                ' Clearing first stops the nine colours from being added again each time build
                ' mode is chosen. Black is preset, so the colour check in CheckInputValueSenbun
                ' passes without a choice.
                ColorBox.Items.Clear()
                ColorBox.Items.Add("黒色")
                ColorBox.Items.Add("赤色")
                ColorBox.Items.Add("黄色")
                ColorBox.Items.Add("緑色")
                ColorBox.Items.Add("青色")
                ColorBox.Items.Add("水色")
                ColorBox.Items.Add("茶色")
                ColorBox.Items.Add("紫色")
                ColorBox.Items.Add("橙色")
                ColorBox.Text = "黒色"
                DrawButton.Text = "描　画"
                NextLine.Text = "次の線分"
                NextLine.Height = 42
                DeleteButton.Show()
            Case "　画像を変形する"     '  変形は線分順・回転・反転・拡大縮小
                TabControl1.Show()
                DeleteButton.Hide()
            Case Else
                MsgBox("<描画モード>を選択してください。", , "情報の不足")
        End Select
    End Sub

    ''' <summary>
    ''' Empties the four coordinate boxes and ends any erase session by clearing OpenCheck.
    ''' SaveCheck is set only when there is no figure, since an empty figure has nothing to save; a
    ''' non-empty figure keeps its unsaved state.
    ''' </summary>
    Public Sub InitZahyoAtai()
        y2.Text = ""
        x2.Text = ""
        y1.Text = ""
        x1.Text = ""
        '
        If FigureData = "" Then
            OpenCheck = False
            SaveCheck = True
        Else
            OpenCheck = False       ' 新たに始めることを意味する
        End If
    End Sub

    ''' <summary>
    ''' Each time the tab changes, the tab stops and the first selected control follow the new tab's
    ''' name through SetTabStop.
    ''' </summary>
    Private Sub IdoKakudai_SelectChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        SetTabStop(TabControl1.SelectedTab.Name)
    End Sub

    ' * * * * * * * *  次の線分ボタンが  押された ときの処理 * * * * * * * * * * 
    Private Sub 次の線分Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextLine.Click
        Dim i As Integer            ' ランダム数を入れる変数
        Dim GoodMsg(3), NulRetryMsg(3) As String    ' 線分消しのメッセージ

        ' In erase mode this button is the completion button. It acts only after a successful
        ' erase has set OpenCheck, so pressing it before any erase does nothing.
        If ModeListBox.Text = "　線分を消す" Then      ' 完 了  ボタンとしても働く 
            If OpenCheck = True Then
                GoodMsg(1) = "　完 了 しました。" & vbCrLf & vbCrLf & "おめでとうございます。やりました。"
                GoodMsg(2) = "　完 了 しました。" & vbCrLf & vbCrLf & "大変でしたか？  頑張りました。"
                GoodMsg(3) = "　完 了 しました。" & vbCrLf & vbCrLf & "スムースにできました。"
                '
                NulRetryMsg(1) = "残念、まだ残っています。"
                NulRetryMsg(2) = "あと少しです。がんばって。"
                NulRetryMsg(3) = "良いところまで来ています。"
                ' The figure is redrawn before the result is judged, so the screen matches
                ' FigureData when the message appears.
                DrawFigure(FigureData)
                ' Rnd returns a value from 0 up to, but not including, 1, so this picks 1, 2 or 3,
                ' and index 0 of each message array is never used. For example, 0.7 gives Int(2.1)
                ' + 1 = 3.
                i = Int(Rnd() * 3) + 1
                ' An empty FigureData means every segment has been erased. That completes the
                ' figure, and the boxes and flags are reset as for a fresh start.
                If FigureData = "" Then
                    MsgBox(GoodMsg(i), , "完 成")
                    x1.Text = ""        ' 完成の処理  図形は自動で消去される
                    y1.Text = ""
                    x2.Text = ""
                    y2.Text = ""
                    OpenCheck = False
                    SaveCheck = True
                Else
                    MsgBox(NulRetryMsg(i), , "再度の挑戦を期待します")
                End If
            End If
        End If

        If ModeListBox.Text = "　画像を作る" Then       ' 線分を作る processs   
            ' In build mode, the segment is stored after validation, and its end point becomes the
            ' next start. A polyline can therefore be entered by typing only the new end points.
            If CheckInputValueSenbun() Then      ' 現時点での入力項目を確認する
                SenbunTsugiMakeData()       ' 始点と終点を使って線分を書く
                SenbunTsugiMakeNext()       ' 終点を次の線分の始点とする.
                x2.Focus()
            End If
        End If
    End Sub

    '描画 ボタンが押された時の処理
    Private Sub 描画Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrawButton.Click
        Dim Msg As String
        '
        If ModeListBox.Text = "　線分を消す" Then      ' 　消  去  
            ' Erasing needs a figure to work on; with none, only guidance is shown.
            If FigureData = "" Then
                MsgBox("図形データがありません。" & vbCrLf & vbCrLf & _
                "図形を読込むか、図形を作成した後に実行してください。", , "図形データがありません。")
            Else
                ' CheckSakujyoData returns " 0", with the leading blank that Str adds, when all
                ' four boxes are filled and the two points differ. Any message text it returns is
                ' shown as it is.
                Msg = CheckSakujyoData()            'チェック
                Select Case Msg
                    Case " 0"
                        If SenbunSakujyo2(x1.Text, y1.Text, x2.Text, y2.Text) Then
                            ' OpenCheck records that at least one erase succeeded, which lets the
                            ' completion button test whether the figure is now empty.
                            OpenCheck = True
                            x1.Focus()     ' データ入力を誘引
                            '
                            ClearScreen()
                            DrawFigure(FigureData)
                        End If
                    Case " 1", " 2", " 3"
                        MsgBox("座標の設定が欠けています。", , "線分の消去")
                    Case " 4"
                        ' ********  何もしない ***************
                    Case Else
                        MsgBox(Msg)
                End Select
            End If
        End If
        If ModeListBox.Text = "　画像を作る" Then       ' ＝＝＝   描 画   のときの bottan 
            ' Unlike the next-segment button, this stores the segment but leaves the end point in
            ' the boxes. Pressing next-segment afterwards with the same values replaces this
            ' segment instead of adding it twice (see SenbunTsugiMakeData).
            If CheckInputValueSenbun() Then     ' 現時点での入力項目を確認する
                SenbunTsugiMakeData()       ' 始点と終点を使って線分を書く
                x1.Focus()                  ' データ入力を誘引
            End If
            ' The redraw runs even when validation fails.
            DrawFigure(FigureData)
        End If
    End Sub

    ''' <summary>
    ''' Erases by exact match against the typed values, which are not rounded with ShisyaGonyu here.
    ''' The query is given an empty colour tag "[]". Both it and the figure go through
    ''' LineExpresion, the figure also through LineIntegration, and then RemoveLine is applied.
    ''' Success is judged only by whether that text changed, and FigureData is rebuilt with
    ''' MakeOutData only on success.
    ''' </summary>
    Private Function SenbunSakujyo2(ByVal x1 As String, ByVal y1 As String, _
                                    ByVal x2 As String, ByVal y2 As String) As Boolean
        ' 入力データどおりに一致を探して消去する。
        Dim InputLine, FigureLine, AfterLine, WorkData, dt, dd As String
        '
        InputLine = "[](" & x1 & "," & y1 & ")(" & x2 & "," & y2 & ")"
        '
        FigureLine = LineExpresion(FigureData)
        '
        dt = LineIntegration(FigureLine)       ' 図形データ内の同じ座標を探し一つにする
        '
        AfterLine = LineExpresion(InputLine)
        '
        dd = RemoveLine(dt, AfterLine)
        '
        If dt = dd Then     ' 処理する前と後は同じ
            ' Unchanged text means no stored segment matched. The message appears before the
            ' result is set, and FigureData stays as it was.
            MsgBox("線分 (" & x1 & "," & y1 & ")-(" & x2 & "," & y2 & ") はありません。", , _
                   "設定が足りません。")
        End If
        '
        WorkData = MakeOutData(dd)
        If dt = dd Then        ' 処理する前と後は同じ
            SenbunSakujyo2 = False     ' 消した（一致した）データはありません
        Else
            SenbunSakujyo2 = True      ' 一致したデータを消しました
            FigureData = WorkData
        End If
    End Function

    ''' <summary>
    ''' Removes a segment typed in build mode. Each coordinate is rounded to one decimal, the same
    ''' rounding SenbunTsugiMakeData used when storing, so "2.34" matches a stored 2.3. A miss shows
    ''' a message, returns False and sends the cursor back to the start x box.
    ''' </summary>
    Private Function SenbunSakujyo(ByVal x1 As String, ByVal y1 As String, _
                                   ByVal x2 As String, ByVal y2 As String) As Boolean
        Dim LineData1, LineData2 As String
        SenbunSakujyo = True
        LineData1 = "(" & ShisyaGonyu(x1) & "," & ShisyaGonyu(y1) & ")(" & ShisyaGonyu(x2) & "," & ShisyaGonyu(y2) & ")"
        ' The reversed form is built because a segment may be stored either way round. Both
        ' CutLine calls always run, since "Or" does not short-circuit.
        LineData2 = "(" & ShisyaGonyu(x2) & "," & ShisyaGonyu(y2) & ")(" & ShisyaGonyu(x1) & "," & ShisyaGonyu(y1) & ")"
        '
        If Not (CutLine(LineData1) Or CutLine(LineData2)) Then
            MsgBox("線分 (" & x1 & "," & y1 & ") - (" & x2 & "," & y2 & ") はありません。", , _
                   "設定を確かめてください。")
            SenbunSakujyo = False
            ' Me is needed here because the String parameter x1 hides the text box of the same
            ' name.
            Me.x1.Focus()
        End If
    End Function
    '
    Private Function CutLine(ByVal LineData As String) As Boolean
        Dim i, j, k As Integer
        CutLine = False
        ' InStrRev matches the last stored copy of the coordinates. The cut runs from the "["
        ' before it through the end of LineData, so the colour tag is removed with the segment.
        ' The blanks that Str leaves after a transform are erased first, as on reading.
        FigureData = EraseSpace(FigureData)
        k = InStrRev(FigureData, LineData)
        If k > 0 Then
            j = InStrRev(FigureData, "[", k)
            ' i counts the characters after the match. For example, with
            ' "[1](0,0)(1,1)[2](1,1)(2,2)" (26 characters) and LineData "(1,1)(2,2)", k = 17, j =
            ' 14 and i = 26 - 17 - 10 + 1 = 0, which leaves "[1](0,0)(1,1)".
            i = Len(FigureData) - k - Len(LineData) + 1
            FigureData = Strings.Left(FigureData, j - 1) & Strings.Right(FigureData, i)
            CutLine = True
            ' SaveCheck is cleared so that ENDButton asks whether to save the changed figure.
            SaveCheck = False
        End If
    End Function

    ''' <summary>
    ''' Validates the four coordinate boxes for an erase or delete. Blank counts the empty boxes and
    ''' BlankField lists them. Start and end points with equal text override this with 5 and a
    ''' message, and with 6 when the start boxes are also empty. Counts 0 and 4 come back as Str
    ''' digits with a leading blank, 5 as the message alone, and the rest as the list plus a request
    ''' to fill it in.
    ''' </summary>
    Public Function CheckSakujyoData() As String       ' 消去のデータチェック
        Dim BlankField As String
        Dim Blank As Integer                        ' 空欄の数
        '
        Blank = 0
        BlankField = ""
        If x1.Text = "" Then
            Blank = Blank + 1
            BlankField = BlankField & " [始点の x 座標]"
        End If
        If y1.Text = "" Then
            Blank = Blank + 1
            BlankField = BlankField & " [始点の y 座標]"
        End If
        If x2.Text = "" Then
            Blank = Blank + 1
            BlankField = BlankField & " [終点の x 座標]"
        End If
        If y2.Text = "" Then
            Blank = Blank + 1
            BlankField = BlankField & " [終点の y 座標]"
        End If
        ' ＜特殊な誤設定のチェック＞
        '****  始点と終点が同じ場所は線分としては無理 *****
        If x1.Text = x2.Text And y1.Text = y2.Text Then
            ' The test compares text, so "1" and "1.0" count as different points. With x1 = x2 =
            ' "1" and both y boxes empty, the message shows the point as ( 1 ,  ).
            Blank = 5
            BlankField = " 始点と終点が同じ点( " & _
                     x1.Text & " , " & y1.Text & " )の指定は、線分として扱えません。"
        End If
        '****  全座標にデータがない。 *****
        If x1.Text = x2.Text And y1.Text = y2.Text And x1.Text = "" And y1.Text = "" Then
            ' Four empty boxes also pass the same-point test above, so this later check replaces
            ' that message with a request for both points.
            Blank = 6
            BlankField = " 線分の 始点 と 終点 の座標"
        End If
        '
        Select Case Blank
            Case 0, 4
                CheckSakujyoData = Str(Blank)
            Case 5
                CheckSakujyoData = BlankField
            Case Else
                CheckSakujyoData = BlankField & vbCrLf & vbCrLf & "を設定してください。"
        End Select
    End Function
    '
    Public Function CheckInputValueSenbun() As Boolean      ' 入力項目の関連チェック
        ' Unlike CheckSakujyoData, this also requires a colour. It reports every missing item in
        ' one message box and returns False if anything is missing.
        CheckInputValueSenbun = True
        '
        Dim BlankField As String
        BlankField = ""
        If x1.Text = "" Then
            BlankField = BlankField & " [始点の x 座標]"
        End If
        If y1.Text = "" Then
            BlankField = BlankField & " [始点の y 座標]"
        End If
        If x2.Text = "" Then
            BlankField = BlankField & " [終点の x 座標]"
        End If
        If y2.Text = "" Then
            BlankField = BlankField & " [終点の y 座標]"
        End If
        If ColorBox.Text = "" Then
            BlankField = BlankField & " [線分の色]"
        End If
        '
        If BlankField <> "" Then
            BlankField = BlankField & vbCrLf & vbCrLf & " を設定してください。"
        End If
        '
        If BlankField <> "" Then
            CheckInputValueSenbun = False
            MsgBox(BlankField, , " 次の線分 依頼")
        End If
    End Function
    '
    Private Sub SenbunTsugiMakeData()       ' Making SenbunData 
        '******* SenbunMake に使用する **********
        Dim LineData As String
        Dim Atai0, Atai1 As Object
        '
        If x2.Text = "" Or y2.Text = "" Then
            MsgBox("[終点座標] の指定が有りません。", , " 次の線分 依頼  で")
            ' This guard stops a segment with no end point from being stored.
            Exit Sub
        End If
        '
        LineData = "(" & ShisyaGonyu(x1.Text) & "," & ShisyaGonyu(y1.Text) & ")(" & ShisyaGonyu(x2.Text) & "," & ShisyaGonyu(y2.Text) & ")"
        ' Before appending, the last stored segment is compared with the new one: the text from
        ' the first "(" after the last "[" to the end, with spaces removed. If they are equal,
        ' that segment is cut off together with its colour tag. So Draw followed by next-segment
        ' on the same (1,1)(2,2) stores one segment, in the colour chosen last.
        If FigureData <> "" Then        ' 最後の要素を取り出して終点と同じであれば取り除く
            Atai0 = InStrRev(FigureData, "[", -1)
            Atai1 = InStr(Atai0, FigureData, "(")
            If EraseSpace(Strings.Right(FigureData, Len(FigureData) - Atai1 + 1)) = LineData Then
                FigureData = Strings.Left(FigureData, InStrRev(FigureData, "[", -1) - 1)
            End If
        End If
        ' Each segment is stored as its TransColorOUT colour text in brackets, followed by the
        ' rounded start and end points.
        FigureData = FigureData & "[" & TransColorOUT(ColorBox.Text) & "]" & LineData
        SaveCheck = False     '  データに変化があった
    End Sub

    ''' <summary>
    ''' Builds one segment in the stored format from a colour text and Single coordinates. Joining
    ''' with &amp; adds no leading blank, so colour "5" with 1.5, 2, 3, 4 gives "[5](1.5,2)(3,4)".
    ''' </summary>
    Public Function MakeSenbunData(ByVal Col As String, ByVal x1 As Single, ByVal y1 As Single, _
                                   ByVal x2 As Single, ByVal y2 As Single) As String
        '****************************************************************************************
        ' LineData Format  = ' LineData   =  "[123]" & "(10,10)(20,20)" 
        '****************************************************************************************
        '******* SenbunMake に使用する **********
        MakeSenbunData = "[" & Col & "](" & x1 & "," & y1 & ")(" & x2 & "," & y2 & ")"
    End Function
    '
    Private Sub SenbunTsugiMakeNext()       '   Input box cleaning process for next point
        ' Chaining the end point into the start boxes and emptying the end boxes lets each press
        ' of the next-segment button continue from the last point.
        x1.Text = x2.Text       ' 終点を次の始点とする
        y1.Text = y2.Text
        '
        x2.Text = ""            '  Clear processing
        y2.Text = ""
    End Sub
    '
    Public Function ShisyaGonyu(ByVal Atai As String) As String     ' str を小数第一位にする
        '*****************************************************************************
        Dim d As Single
        ' The value is rounded to one decimal by working in tenths. For example, "2.34" gives
        ' Int(23.9) = 23, so 2.3, and "-1.27" gives -Int(13.2) = -13, so -1.3. The negative
        ' branch keeps the result symmetric about zero. Non-numeric text reads as 0.
        d = 10 * Val(Atai)
        If d < 0 Then
            ShisyaGonyu = -Int(-d + 0.5) / 10
        Else
            ShisyaGonyu = Int(d + 0.5) / 10
        End If
    End Function

    ''' <summary>
    ''' Each coordinate and transform box selects its whole text when clicked or entered, so a new
    ''' value replaces the old one.
    ''' </summary>
    Private Sub x1_TextCclik(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles x1.Click
        x1.SelectAll()
    End Sub

    Private Sub x1_TextTabChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles x1.Enter
        x1.SelectAll()
    End Sub
    '
    Private Sub y1_TextCclik(ByVal sender As Object, ByVal e As System.EventArgs) Handles y1.Click
        y1.SelectAll()
    End Sub

    Private Sub y1_TextTabCclik(ByVal sender As Object, ByVal e As System.EventArgs) Handles y1.Enter
        y1.SelectAll()
    End Sub
    '
    Private Sub x2_TextCclik(ByVal sender As Object, ByVal e As System.EventArgs) Handles x2.Click
        x2.SelectAll()
    End Sub

    Private Sub x2_TextTabCclik(ByVal sender As Object, ByVal e As System.EventArgs) Handles x2.Enter
        x2.SelectAll()
    End Sub
    '
    Private Sub y2_TextCclik(ByVal sender As Object, ByVal e As System.EventArgs) Handles y2.Click
        y2.SelectAll()
    End Sub

    Private Sub y2_TextTabCclik(ByVal sender As Object, ByVal e As System.EventArgs) Handles y2.Enter
        y2.SelectAll()
    End Sub

    '*** Colorbox Item Selection 
    Private Sub 線分の色指定_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorBox.SelectedIndexChanged
        Dim strA As String
        Dim ncolor, bcolor As Color
        ' StrConv with Narrow and Lowercase turns full-width or capitalised Latin, such as "ＲＥＤ"
        ' or "Red", into "red", so English names match as well as the listed Japanese ones.
        ' Anything else, including 黒色, gives black with white text.
        strA = StrConv(ColorBox.Text, VbStrConv.Narrow Or VbStrConv.Lowercase)
        Select Case strA
            Case "red", "赤色"
                bcolor = Color.Red
                ncolor = Color.White
            Case "yellow", "黄色"
                bcolor = Color.Yellow
                ncolor = Color.Black
            Case "green", "緑色"
                bcolor = Color.Green
                ncolor = Color.White
            Case "blue", "青色"
                bcolor = Color.Blue
                ncolor = Color.White
            Case "cyan", "水色"
                bcolor = Color.Cyan
                ncolor = Color.Black
            Case "brown", "茶色"
                bcolor = Color.Brown
                ncolor = Color.White
            Case "purple", "紫色"
                bcolor = Color.Purple
                ncolor = Color.White
            Case "orange", "橙色"
                bcolor = Color.Orange
                ncolor = Color.Black
            Case Else
                bcolor = Color.Black
                ncolor = Color.White
        End Select
        '
        ColorBox.ForeColor = ncolor
        ' The box is painted in the chosen colour with a contrasting text colour, and focus
        ' returns to the start x box for the next entry.
        ColorBox.BackColor = bcolor
        x1.Select()
    End Sub
    '
    '**********  画面 File 操作卓  のデータ保存関連 *****************
    '*************************************************************
    'Read processing

    Private Sub 読込ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadButton.Click
        ' Dialog1 is shown modeless, so this handler returns at once.
        Dialog1.Show()
    End Sub

    '*************************************************************
    'Save processing

    Private Sub 保存Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' Saving is offered only when there is a figure. Dialog2 is also opened by ENDButton.
        If FigureData = "" Then
            MsgBox("保存する画像はありません。", , " 保 存")
        Else
            Dialog2.Show()
        End If
    End Sub

    '***********  HelpButton_Click processing
    Private Sub HelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpWebButton.Click
        Dim myProcess As New System.Diagnostics.Process
        ' The file named by HelpHtmlFile is started as a process. Dispose releases only this
        ' Process object, not the program that opened the file.
        myProcess.StartInfo.FileName = HelpHtmlFile
        myProcess.Start()
        myProcess.Dispose()
    End Sub

    '*************************************************************
    ' Format processing

    Private Sub 画像の初期化Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatButton.Click
        Dim res As MsgBoxResult
        '
        If FigureData = "" Then
            ' With nothing to discard, the erase-session flag is still reset, so the completion
            ' button stays inactive.
            MsgBox("消去する画像はありません。", , " 画像の消去")
            OpenCheck = False
            Exit Sub
        End If
        '
        res = MsgBox("現在の画像を廃棄していいですか ？", MsgBoxStyle.YesNo, " 画像の初期化")
        ' Only a Yes answer discards the figure. Afterwards the empty FigureData and a true
        ' SaveCheck mean nothing is waiting to be saved.
        If res = MsgBoxResult.Yes Then       ' 現在の全データを破棄していいか またはYes
            FigureData = ""
            x1.Text = ""
            y1.Text = ""
            x2.Text = ""
            y2.Text = ""        ' 初期化
            ClearScreen()
            OpenCheck = False
            SaveCheck = True
        End If
    End Sub
    '
    ' * * * * * * * * * *   削除ボタンが  押された ときの処理 * * * * * * * * *
    '

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        Dim MsgData As String
        '
        If ModeListBox.Text = "　画像を作る" Then        ' 図形の途中での消去 * * * * * * * * * * * *
            ' Delete works only in build mode, on the figure being built. " 0" from
            ' CheckSakujyoData means four filled boxes with distinct points.
            MsgData = CheckSakujyoData()            'チェック
            Select Case MsgData
                Case " 0"
                    If SenbunSakujyo(x1.Text, y1.Text, x2.Text, y2.Text) Then
                        ClearScreen()
                        DrawFigure(FigureData)
                        ' After a deletion the start point is kept and only the end boxes are
                        ' emptied, so building can resume from that point.
                        x2.Text = ""
                        y2.Text = ""
                        x2.Focus()     ' データ入力を誘引
                    End If
                Case " 4"               ' ********  データ設定なし  ***************
                    MsgBox("削除する線分を指定してください。", , "設定の不足")
                    x1.Focus()
                Case Else
                    MsgBox(MsgData, , "線分の消去")
                    x1.Focus()
            End Select
        End If
    End Sub
    '
    ' * * * * * 終了 押された ときの処理 
    '
    Private Sub ENDButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ENDButton.Click
        Dim res As MsgBoxResult
        '

        If SaveCheck = False Then
            ' Unsaved changes bring up Yes, No or Cancel. Yes sets EndCheck and opens Dialog2,
            ' leaving this form open here. No closes without saving, and Cancel returns to
            ' editing.
            res = MsgBox(" 現在の図形を保存しますか ?", MsgBoxStyle.YesNoCancel, "データの保存")
            Select Case res
                Case MsgBoxResult.Yes
                    EndCheck = True
                    Dialog2.Show()
                    Exit Sub
                Case MsgBoxResult.No
                    ' ＜なにもしない＞
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case Else
                    ' ですがここは来ないはずです。
            End Select
        End If
        ' Reached when SaveCheck is true or after No. Close from code sends a close message
        ' directly, not the system close command that WndProc holds back.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub
    '　終了ボタン が押された ときの処理 
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' フォームが閉じる理由(ここではユーザーの操作による){e.CloseReason}を判定している
        If e.CloseReason = CloseReason.UserClosing Then e.Cancel = False
    End Sub

    ''' <summary>
    ''' Swallows the system close command, so the title-bar close button and Alt+F4 do nothing and
    ''' ENDButton is the way out. 65520 masks off the low four bits of wParam, which the system uses
    ''' internally, before comparing with SC_CLOSE. All other messages go to the base handler.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' WM_SYSCOMMAND (274) 且つ、 wParam=SC_CLOSE (61536) の時には、
        ' この関数を抜けて "メッセージがまた来ないか" と監視！
        If m.Msg = 274 AndAlso (m.WParam.ToInt64 And 65520) = 61536 Then Return
        MyBase.WndProc(m)   ''''- Form_Closing イベントひっかからない。コントロールＢｏｘのＸが反応しないので。
    End Sub
    ''' <summary>
    ''' Removes every blank and plus sign. Walking from the end keeps the positions still to be
    ''' visited unchanged when a character is cut; for example, " +1.5" becomes "1.5".
    ''' </summary>
    Public Function EraseSpacePlus(Data As String) As String        ' スペースと+をカットする
        Dim i As Integer
        '
        For i = Len(Data) To 1 Step -1
            If Mid(Data, i, 1) = " " Or Mid(Data, i, 1) = "+" Then
                Data = Strings.Left(Data, i - 1) & Strings.Right(Data, Len(Data) - i)
            End If
        Next
        EraseSpacePlus = Data
    End Function
    '
    Private Sub 変形Tag_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        SetTabStop(TabControl1.Name)
    End Sub
    '
    Public Sub SetTabStop(ByVal Komoku As String)
        ' Sets focus and tab stops for the tab whose name is given; a name that matches no case
        ' changes nothing.
        Select Case Komoku
            Case "平行移動"
                SetTabStopKomoku(False, False, True, False, False, False)
            Case "回転移動"
                SetTabStopKomoku(False, False, False, True, False, False)
            Case "拡大縮小"
                SetTabStopKomoku(False, False, False, False, True, False)
            Case "線分順に表示"
                ' Entering the order tab counts the frames with InitJyunHyoji and starts at the
                ' last one, the whole figure. With no figure, the step buttons are set with
                ' ButtonChange(False, False, False, False).
                KomaSu = InitJyunHyoji(FigureData)
                KomaNo = KomaSu
                If FigureData = "" Then
                    ButtonChange(False, False, False, False)
                Else
                    ButtonChange(True, True, False, False)
                    SetTabStopKomoku(False, False, False, False, False, True)
                End If
        End Select
    End Sub
    '
    Public Sub SetTabStopKomoku(ByVal Kesu As Boolean, ByVal Tukuru As Boolean, ByVal HeiKo As Boolean, ByVal KaiTen As Boolean, ByVal KakuSyuku As Boolean, ByVal Jyunban As Boolean)
        '*********************************  TabStop Index に移動
        x1.TabIndex = 1
        ' Each flag turns on the tab stops of one control group and selects that group's first
        ' control. Kesu covers the coordinate boxes, Tukuru the colour box, HeiKo the shift boxes,
        ' KaiTen the angle box, KakuSyuku the scale boxes and Jyunban the step buttons. Build mode
        ' passes True for both of the first two.
        x1.TabStop = Kesu
        If Kesu = True Then x1.Select()
        y1.TabIndex = 2
        y1.TabStop = Kesu
        x2.TabIndex = 3
        x2.TabStop = Kesu
        y2.TabIndex = 4
        y2.TabStop = Kesu
        ColorBox.TabIndex = 5
        ColorBox.TabStop = Tukuru

        '*********************************
        YokoTextBox.TabIndex = 1
        YokoTextBox.TabStop = HeiKo
        If HeiKo = True Then YokoTextBox.Select()

        TateTextBox.TabIndex = 2
        TateTextBox.TabStop = HeiKo

        HeikoIdoButton.TabIndex = 3
        HeikoIdoButton.TabStop = HeiKo
        '*********************************
        KaitenTextBox.TabIndex = 1
        KaitenTextBox.TabStop = KaiTen
        If KaiTen = True Then KaitenTextBox.Select()

        KaitenIdoButton.TabIndex = 2
        KaitenIdoButton.TabStop = KaiTen

        BunshiTextBox.TabIndex = 1
        If KakuSyuku = True Then BunshiTextBox.Select()

        BunshiTextBox.TabStop = KakuSyuku
        BunboTextBox.TabIndex = 2
        BunboTextBox.TabStop = KakuSyuku
        KakuSyukuButton.TabIndex = 3
        KakuSyukuButton.TabStop = KakuSyuku
        '******************
        TopButton.TabIndex = 1
        TopButton.TabStop = Jyunban
        If Jyunban = True Then TopButton.Select()
        MaeButton.TabIndex = 2
        MaeButton.TabStop = Jyunban
        TugiButton.TabIndex = 3
        TugiButton.TabStop = Jyunban
        LastButton.TabIndex = 4
        LastButton.TabStop = Jyunban
    End Sub

    Private Sub 平行移動Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeikoIdoButton.Click
        HeikoIdo()
    End Sub

    ''' <summary>
    ''' Shifts every point of the figure by the amounts in the two shift boxes. Each amount is first
    ''' rounded to tenths and kept as a whole-number string of tenths, which LineHeikoIdo expects.
    ''' </summary>
    Public Sub HeikoIdo()
        Dim d, dx, dy As String
        Dim Atai0, Atai1, Atai2 As Integer
        Dim Dta As Single
        dx = YokoTextBox.Text
        dy = TateTextBox.Text
        ' ** dx を小数第一位にする 
        If Strings.Left(dx, 1) = "-" Then
            ' For "-2.34", Dta = 23.4 + 0.5, Int gives 23, and dx becomes "- 23", the blank coming
            ' from Str. Rounding the magnitude keeps negative values symmetric with the positive
            ' branch.
            Dta = -10 * Val(dx)         ' 　マイナス数負の符号をつけて扱う  
            Dta = Dta + 0.5             '  x(10) までの小数第二位を四捨五入
            dx = "-" & Str(Int(Dta))
        Else
            ' For "1.25", Dta = 12.5 + 0.5 = 13 and dx is " 13". An empty box reads as 0 and gives
            ' " 0".
            Dta = 10 * Val(dx)
            Dta = Dta + 0.5             '  x(10) までの小数第二位を四捨五入
            dx = Str(Int(Dta))
        End If
        ' ** dy を小数第一位にする 
        If Strings.Left(dy, 1) = "-" Then
            Dta = -10 * Val(dy)
            Dta = Dta + 0.5
            dy = "-" & Str(Int(Dta))
        Else
            Dta = 10 * Val(dy)
            Dta = Dta + 0.5
            dy = Str(Int(Dta))
        End If
        '==========================  関数の処理を始める======================================
        d = FigureData
        ' 最後の " [ " から処理する。
        Atai0 = InStrRev(d, "[", -1)         ' " [ " が１個の場合は 1 と最後の [ の位置を返す
        ' Segments are rewritten from the last "[" backwards, and each "[" is looked up in the
        ' snapshot d. Each edit changes only text at or after the current "[", so earlier
        ' positions are the same in d and in FigureData. Atai1 is the first "(" after the tag, and
        ' Atai2 the second ")", so the span covers both points.
        If Atai0 > 0 Then       ' MAX は 1
            Do
                Atai1 = InStr(Atai0, FigureData, "(")    ' Atai0 = 0 は MAX minus 1
                Atai2 = InStr(InStr(Atai1, FigureData, ")") + 1, FigureData, ")")
                FigureData = Strings.Left(FigureData, Atai1 - 1) _
                             & LineHeikoIdo(Mid(FigureData, Atai1, Atai2 - Atai1 + 1), dx, dy) _
                             & Strings.Right(FigureData, Len(FigureData) - Atai2)
                ' Stopping at position 1 avoids calling InStrRev with a start of 0, which it
                ' rejects. When the first "[" is elsewhere, the search returns 0 and the loop
                ' ends.
                If Atai0 = 1 Then Exit Do
                Atai0 = InStrRev(d, "[", Atai0 - 1)
            Loop Until Atai0 = 0
            ClearScreen()                           '  画面をクリアー
            DrawFigure(FigureData)
        Else
            MsgBox("表示する図形がありません。", , "平 行")
        End If
    End Sub
    '
    Public Function LineHeikoIdo(ByVal INLineData As String, ByVal dx As String, ByVal dy As String) As String
        Dim Atai0, Atai1 As Integer
        Dim p1, p2 As String
        ' ** dx は小数第一位になっている
        Atai0 = Len(dx)
        ' A point is inserted before the last digit to turn tenths back into a decimal. For
        ' example, " 13" becomes " 1.3", and "- 23" becomes "- 2.3", which Val reads as -2.3
        ' because it skips blanks.
        dx = Strings.Left(dx, Atai0 - 1) & "." & Strings.Right(dx, 1)
        ' ** dy は小数第一位になっている
        Atai0 = Len(dy)
        dy = Strings.Left(dy, Atai0 - 1) & "." & Strings.Right(dy, 1)
        ' INLineData has the form "(x,y)(x,y)". The first pair is the text from position 2 up to
        ' the first ")", and the second is the text between the next "(" and the ")" after it.
        Atai1 = InStr(INLineData, ")")
        p1 = "(" & HeikoIdoValu(Mid(INLineData, 2, Atai1 - 2), dx, dy) & ")("
        Atai0 = InStr(Atai1, INLineData, "(")
        Atai1 = InStr(Atai0 + 1, INLineData, ")")
        p2 = HeikoIdoValu(Mid(INLineData, Atai0 + 1, Atai1 - Atai0 - 1), dx, dy) & ")"
        LineHeikoIdo = p1 & p2
    End Function

    ''' <summary>
    ''' Adds dx to x and dy to y for one "x,y" pair. Str puts a blank before non-negative results,
    ''' so "1,2" shifted by 0.5 and 0 gives " 1.5, 2".
    ''' </summary>
    Public Function HeikoIdoValu(ByVal ZahyoData As String, ByVal dx As String, ByVal dy As String) As String
        Dim Pos As Integer
        Dim R As Single
        Pos = InStr(ZahyoData, ",")
        R = Val(Strings.Left(ZahyoData, Pos - 1))
        R = R + Val(dx)
        HeikoIdoValu = Str(R)
        R = Val(Strings.Right(ZahyoData, Len(ZahyoData) - Pos))
        R = R + Val(dy)
        HeikoIdoValu = HeikoIdoValu & "," & Str(R)
    End Function

    Private Sub 横移動_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YokoTextBox.Enter
        YokoTextBox.SelectAll()
    End Sub
    '
    Private Sub 縦移動_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TateTextBox.Enter
        TateTextBox.SelectAll()
    End Sub

    Private Sub 回転移動Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KaitenIdoButton.Click
        KaitenIdou()
    End Sub

    Public Sub KaitenIdou()
        Dim DataStr As String
        Dim dk As Integer
        Dim Atai0, Atai1, Atai2 As Integer
        ' Mod keeps the angle within one turn: 450 gives 90, and -30 stays -30. A fractional entry
        ' is rounded to a whole number when it is stored in the Integer dk.
        dk = Val(KaitenTextBox.Text) Mod 360        ' 360度を越える場合の操作を許容するため.
        DataStr = FigureData
        ' 最後の " [ " から処理する。
        Atai0 = InStrRev(FigureData, "[", -1)        ' " [ " が１個の場合は 1 と最後の [ の位置を返す
        ' Uses the same backward walk as HeikoIdo, with the snapshot DataStr used to find each
        ' earlier "[".
        If Atai0 > 0 Then       ' MAX は 1
            Do
                Atai1 = InStr(Atai0, FigureData, "(")    ' Atai0 = 0 は MAX minus 1
                Atai2 = InStr(InStr(Atai1, FigureData, ")") + 1, FigureData, ")")
                FigureData = Strings.Left(FigureData, Atai1 - 1) _
                             & LineKaitenIdo(Mid(FigureData, Atai1, Atai2 - Atai1 + 1), dk) _
                             & Strings.Right(FigureData, Len(FigureData) - Atai2)
                If Atai0 = 1 Then Exit Do
                Atai0 = InStrRev(DataStr, "[", Atai0 - 1)
            Loop Until Atai0 = 0
            ClearScreen()                           '  画面をクリアー
            DrawFigure(FigureData)
        Else
            MsgBox("表示する図形がありません。", , "回 転")
        End If
    End Sub

    '****  ＊＊＊＊＊  座標関係のサブルーチン ＊＊＊＊＊***** 
    '****************************************************************
    '********************* ライン毎の変換処理          
    Public Function LineKaitenIdo(ByVal INLineData As String, ByVal ds As Integer) As String
        Dim Atai0, Atai1 As Integer
        Dim p1, p2 As String
        Atai1 = InStr(INLineData, ")")
        p1 = "(" & KaitenIdoValu(Mid(INLineData, 2, Atai1 - 2), ds) & ")("
        Atai0 = InStr(Atai1, INLineData, "(")
        Atai1 = InStr(Atai0 + 1, INLineData, ")")
        p2 = KaitenIdoValu(Mid(INLineData, Atai0 + 1, Atai1 - Atai0 - 1), ds) & ")"
        LineKaitenIdo = p1 & p2
    End Function

    '******************** ひとつの座標処理 
    Public Function KaitenIdoValu(ByVal ZahyoData As String, ByVal dk As Integer) As String
        Dim KaitenX, KaitenY As Double
        Dim Atai0 As Integer
        Dim x, y, k As Single
        Atai0 = InStr(ZahyoData, ",")
        x = Val(Strings.Left(ZahyoData, Atai0 - 1))            ' 変換する座標の x
        y = Val(Strings.Right(ZahyoData, Len(ZahyoData) - Atai0))    ' 変換する座標の y
        ' 0.017453 approximates pi/180, turning degrees into radians. The formulas rotate about
        ' the origin: with dk = 90, (1,0) goes to about (0,-1), and (0,1) to about (1,0).
        k = 0.017453 * dk                          ' 回転角度をラジアン単位にする
        KaitenX = y * Math.Sin(k) + x * Math.Cos(k)        ' 座標を逆転換する
        KaitenY = y * Math.Cos(k) - x * Math.Sin(k)
        ' The Doubles are joined with &, so they carry full precision and no leading blank, and a
        ' point meant to land on an axis may show a small leftover value instead of 0.
        KaitenIdoValu = KaitenX & "," & KaitenY
    End Function

    Private Sub 回転_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KaitenTextBox.Enter
        KaitenTextBox.SelectAll()
    End Sub

    ''' <summary>
    ''' The scale denominator is reset to 1 whenever the tab control gains focus.
    ''' </summary>
    Private Sub TabControl_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.GotFocus
        BunboTextBox.Text = "1"
    End Sub

    Private Sub 拡大縮小Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KakuSyukuButton.Click
        KakudaiSyukusyo()
    End Sub

    Public Sub KakudaiSyukusyo()
        Dim BI As Single
        Dim DataStr As String
        Dim Atai0, Atai1, Atai2, Atai3 As Integer
        ' Val results are stored in Integers, so fractional entries are rounded. A 0, blank or
        ' non-numeric entry becomes 1, both in the box and in the ratio. For example, 3 over 2
        ' gives BI = 1.5, and (10,4) becomes ( 15, 6).
        Atai0 = Val(BunshiTextBox.Text)
        If Atai0 = 0 Then           ' 無いしは暴走対策 
            BunshiTextBox.Text = "1"
            Atai0 = 1
        End If
        Atai1 = Val(BunboTextBox.Text)
        If Atai1 = 0 Then           ' 無いしは暴走対策 
            BunboTextBox.Text = "1"
            Atai1 = 1
        End If
        BI = Atai0 / Atai1                               ' 変換比率を求める * (( 分子 ))
        '
        DataStr = FigureData
        ' Scales about the origin, walking the segments backwards with the snapshot DataStr as in
        ' HeikoIdo.
        Atai3 = InStrRev(DataStr, "[", -1)        ' " [ " が１個の場合は 1 と最後の [ の位置を返す
        If Atai3 > 0 Then       ' MAX は 1
            Do
                Atai1 = InStr(Atai3, FigureData, "(")
                Atai2 = InStr(InStr(Atai1, FigureData, ")") + 1, FigureData, ")")
                FigureData = Strings.Left(FigureData, Atai1 - 1) _
                             & LineKakudai(Mid(FigureData, Atai1, Atai2 - Atai1 + 1), BI) _
                             & Strings.Right(FigureData, Len(FigureData) - Atai2)
                If Atai3 = 1 Then Exit Do
                Atai3 = InStrRev(DataStr, "[", Atai3 - 1)
            Loop Until Atai3 = 0
            ClearScreen()                           '  画面をクリアー
            DrawFigure(FigureData)
        Else
            MsgBox("表示する図形がありません。", , "拡大 縮小")

        End If
    End Sub

    '****************************************************************
    '********************* ライン毎の変換処理          
    Public Function LineKakudai(ByVal INLineData As String, ByVal BI As Single) As String
        Dim Atai0, Atai1 As Integer
        Dim p1, p2 As String
        Atai1 = InStr(INLineData, ")")
        p1 = "(" & KakudaiValu(Mid(INLineData, 2, Atai1 - 2), BI) & ")("
        Atai0 = InStr(Atai1, INLineData, "(")
        Atai1 = InStr(Atai0 + 1, INLineData, ")")
        p2 = KakudaiValu(Mid(INLineData, Atai0 + 1, Atai1 - Atai0 - 1), BI) & ")"
        LineKakudai = p1 & p2
    End Function

    '********************************************* ひとつの座標の変換処理
    Public Function KakudaiValu(ByVal ZahyoData As String, ByVal BI As Single) As String
        Dim KakudaiX, KakudaiY As Single
        Dim Atai0 As Integer
        Atai0 = InStr(ZahyoData, ",")
        KakudaiX = BI * Val(Strings.Left(ZahyoData, Atai0 - 1))            ' 変換する座標の x
        KakudaiY = BI * Val(Strings.Right(ZahyoData, Len(ZahyoData) - Atai0))    ' 変換する座標の y
        KakudaiValu = Str(KakudaiX) & "," & Str(KakudaiY)
    End Function

    Private Sub 拡大分子_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BunshiTextBox.Enter
        BunshiTextBox.SelectAll()
    End Sub

    Private Sub 拡大分母_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BunboTextBox.Enter
        BunboTextBox.SelectAll()
    End Sub

    Private Sub Tag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        ' Clicking the tab control redraws the whole figure except on the order tab, where the
        ' partial display chosen with the step buttons is kept.
        If TabControl1.SelectedTab.Name <> "線分順に表示" Then
            DrawFigure(FigureData)
        End If
    End Sub
    '
    Private Sub 左右反転_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 左右反転.Click
        ' The flip changes FigureData in place, so the screen is cleared and redrawn from it.
        Turn_LeftRight()
        ClearScreen()
        DrawFigure(FigureData)
    End Sub

    ''' <summary>
    ''' Negates every x coordinate by editing the text, which mirrors the figure across the y axis.
    ''' Working back from the last ")", each x is the text between a point's "(" and ",", and a "-"
    ''' is added or removed: "(3,4)" becomes "(-3,4)", and " 15" from Str becomes "- 15", which Val
    ''' reads as -15. A lone "0" is left as it is.
    ''' </summary>
    Public Sub Turn_LeftRight()
        Dim p, p0 As Integer
        Dim Ss As String
        p = InStrRev(FigureData, ")", -1)
        Do Until p = 0
            p0 = InStrRev(FigureData, ",", p)
            p = InStrRev(FigureData, "(", p0)
            Ss = Mid(FigureData, p + 1, p0 - p - 1)
            If Ss <> "0" Then       ' ' x 軸を跨ぐ(a,-x)(b,+x)を避ける
                If Strings.Left(Ss, 1) = "-" Then
                    Ss = Strings.Right(Ss, Len(Ss) - 1)
                Else
                    Ss = "-" & Ss
                End If
            End If
            FigureData = Strings.Left(FigureData, p) & Ss _
                         & Strings.Right(FigureData, Len(FigureData) - p0 + 1)
            ' Edits happen only at or after p, so searching back from p for the previous ")" still
            ' lands in the right place.
            p = InStrRev(FigureData, ")", p)
        Loop
    End Sub

    Private Sub 上下反転_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上下反転.Click
        Turn_UpDown()
        ClearScreen()
        DrawFigure(FigureData)
    End Sub

    ''' <summary>
    ''' Applies the same text negation to each y coordinate, taken between a point's "," and ")",
    ''' which mirrors the figure across the x axis.
    ''' </summary>
    Public Sub Turn_UpDown()
        Dim p, p0 As Integer
        Dim Ss As String
        p = InStrRev(FigureData, ")", -1)
        Do Until p = 0
            p0 = InStrRev(FigureData, ",", p)
            Ss = Mid(FigureData, p0 + 1, p - p0 - 1)
            If Ss <> "0" Then       ' ' y 軸を跨ぐ(-y,x)(+x,y)を避ける
                If Strings.Left(Ss, 1) = "-" Then
                    Ss = Strings.Right(Ss, Len(Ss) - 1)
                Else
                    Ss = "-" & Ss
                End If
            End If
            FigureData = Strings.Left(FigureData, p0) & Ss _
                         & Strings.Right(FigureData, Len(FigureData) - p + 1)
            '
            p = InStrRev(FigureData, ")", p0)
        Loop
    End Sub

    Private Sub TopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopButton.Click
        ' TopButton.Click is also handled by Top_Button_Click, which does the redraw. This handler
        ' only sets the buttons when a frame is set.
        If KomaNo > 0 Then ButtonChange(False, False, True, True)
    End Sub
    '
    Private Sub Top_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopButton.Click
        Dim Atai0 As Integer
        Dim Data As String
        '
        If KomaNo > 1 Then       '  no.1 を Top の標準とする
            ButtonChange(False, False, True, True)     '  右BackArrow off,左GainArrow on, Top及Last on
            KomaNo = 1              '  Position no は一件目 = 1
            Data = ""
            ' Starting the search at position 2 skips the tag at position 1, so Data is the text
            ' before the second "[", which is the first segment alone.
            Atai0 = InStr(2, FigureData, "[")
            If Atai0 > 0 Then
                Data = Strings.Left(FigureData, Atai0 - 1)
                ClearScreen()
                DrawLines(Data)
            End If
        End If
    End Sub

    Private Sub 前へButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaeButton.Click
        Dim Atai0, Atai1 As Integer
        Dim Data As String
        ' Atai1 starts at 2, and each pass searches from just after the last hit. After KomaNo
        ' passes it stands on the (KomaNo+1)th "[", so Data holds the first KomaNo segments; going
        ' from frame 3 to 2 draws segments 1 and 2. If the search runs out, the whole figure is
        ' drawn.
        Atai1 = 2
        If KomaNo <> 0 Then
            If KomaNo <> 1 Then
                KomaNo = KomaNo - 1   ' これが新しい座標
                For Atai0 = 1 To KomaNo
                    Atai1 = InStr(Atai1 + 1, FigureData, "[")
                Next
                If Atai1 = 0 Then
                    ButtonChange(False, False, True, True)
                    Data = FigureData
                Else
                    ButtonChange(True, True, True, True)
                    Data = Strings.Left(FigureData, Atai1 - 1)
                End If
                '
                If KomaNo = 1 Then
                    ButtonChange(False, False, True, True)
                End If
                'Re - Start  Make display ====================
                ClearScreen()              ' 全体は上記で確定している。再表示である。
                DrawLines(Data)         '   Line2 の表示
            End If
        End If
    End Sub

    Private Sub 次へButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TugiButton.Click
        Dim Atai0, Atai1 As Integer
        Dim Data As String
        ' Atai1 starts at 1, so the first search, from position 2, finds the second "[". After
        ' KomaNo passes, Data is the first KomaNo segments: frame 2 draws segments 1 and 2, and
        ' the last frame draws the whole figure. The screen is not cleared before drawing here.
        Atai1 = 1
        ' Nothing happens before the frames are set up (KomaNo is 0) or at the last frame.
        If KomaNo <> 0 AndAlso KomaNo <> KomaSu Then
            KomaNo = KomaNo + 1   ' Position No とする
            If KomaNo < KomaSu Then
                ButtonChange(True, True, True, True)
            Else
                ButtonChange(True, True, False, False)
            End If
            For Atai0 = 1 To KomaNo
                Atai1 = InStr(Atai1 + 1, FigureData, "[")
            Next

            If Atai1 = 0 Then
                Data = FigureData
            Else
                Data = Strings.Left(FigureData, Atai1 - 1)
            End If
            DrawLines(Data)         '   Line2 の表示
        End If
    End Sub

    Private Sub Last_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastButton.Click
        ' At the last frame nothing changes. Otherwise the position moves to KomaSu and the whole
        ' figure is drawn.
        If KomaNo = KomaSu Then
            If KomaSu <= 0 Then

            End If
        Else
            ButtonChange(True, True, False, False)
            KomaNo = KomaSu
            DrawLines(FigureData)
        End If
    End Sub

End Class
