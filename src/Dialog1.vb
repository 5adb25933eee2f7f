Public Class Dialog1

    Private Sub Dialog1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Activate()
    End Sub

    Private Sub Dialog1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' GetFileNames puts its prompt on the active form, so the list is filled once this dialog
        ' is active (under Mono that comes after Shown).
        If ListBox1.Items.Count = 0 Then GetFileNames()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ListBox1.SelectedIndex < 0 Then
            MsgBox("読み込むファイルを選んでください。", , " 読 込")
            Exit Sub
        End If
        FigureData = ReadFigureData(IO.Path.Combine(MyFolder_Val, ListBox1.SelectedItem))
        DrawFigure(FigureData)
        Form1.TextBox1.Text = MakeDataName(ListBox1.SelectedItem)
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Close()
    End Sub

End Class
