''' <summary>
''' Lets the user choose a name under which FigureData is saved in MyFolder_Val. Load lists the
''' existing ".txt" files whose names start with "Z-" or "z-" and puts ".txt" in the box, and
''' picking a list entry copies it into the box. OK trims the extension, rejects an empty name, adds
''' the "Z-" prefix and asks before overwriting a listed name. It then writes the figure without
''' repeated segments, sets SaveCheck, names the data on Form1 and closes Form1 too when EndCheck is
''' set. Cancel clears EndCheck.
''' </summary>
Public Class Dialog2

    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set up as Module3.SaveData does: position, title, the existing "Z-" files and ".txt".
        Dim ListFileL As String
        Left = DlogLeft
        Top = DlogTop
        Text = " [保存]　保存するファイル名を設定してください。"
        ListBox1.Items.Clear()
        For Each FileNameL As String In My.Computer.FileSystem.GetFiles((MyFolder_Val))
            If Strings.Right(FileNameL, 4) = ".txt" Then
                ListFileL = Devide_FileName(FileNameL, MyFolder_Val)
                If Strings.Left(ListFileL, 2) = "Z-" Or Strings.Left(ListFileL, 2) = "z-" Then
                    ListBox1.Items.Add(ListFileL)
                End If
            End If
        Next
        TextBox1.Text = ".txt"
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex >= 0 Then TextBox1.Text = ListBox1.SelectedItem
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim NameL, ListFiles As String
        NameL = TextBox1.Text
        ' "tri.txt" becomes "tri", and the ".txt" that Load puts in the box becomes "", which is
        ' refused just below.
        If Strings.Right(NameL, 4) = ".txt" Then NameL = Strings.Left(NameL, Len(NameL) - 4)
        If NameL = "" Then
            MsgBox("保存するファイル名を設定してください。", , " 保 存")
            Exit Sub
        End If
        ' Only "Z-" files are listed for reading, so the prefix is added when it is missing.
        If Strings.Left(NameL, 2) <> "Z-" And Strings.Left(NameL, 2) <> "z-" Then NameL = "Z-" & NameL
        ' This builds ":Z-a.txt:Z-b.txt", with one colon before each listed name, the shape in
        ' which RuleTests calls SameNameIn.
        ListFiles = ""
        For Each ItemL As String In ListBox1.Items
            ListFiles = ListFiles & ":" & ItemL
        Next
        If SameNameIn(ListFiles, NameL) Then
            If MsgBox(NameL & ".txt は既にあります。上書きしますか ?", MsgBoxStyle.YesNo, " 保 存") = MsgBoxResult.No Then Exit Sub
        End If
        ' Append is False, so an existing file of that name is replaced rather than added to.
        My.Computer.FileSystem.WriteAllText(IO.Path.Combine(MyFolder_Val, NameL & ".txt"), CutDuplications(FigureData), False)
        SaveCheck = True
        Form1.TextBox1.Text = MakeDataName(NameL & ".txt")
        Close()
        If EndCheck Then Form1.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Clearing EndCheck drops a pending close of Form1, so cancelling leaves the program
        ' running.
        EndCheck = False
        Close()
    End Sub

End Class
