Public Class Dialog1

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Left = DlogLeft
        Top = DlogTop
    End Sub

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
        ' The dialog is closed first and the plane's repaint of its place is let run,
        ' so that repaint does not wipe the figure drawn there.
        Dim FileNameL As String = ListBox1.SelectedItem
        Close()
        FigureData = ReadFigureData(IO.Path.Combine(MyFolder_Val, FileNameL))
        Application.DoEvents()
        DrawFigure(FigureData)
        Form1.TextBox1.Text = MakeDataName(FileNameL)
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Close()
    End Sub

End Class
