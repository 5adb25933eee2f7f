''' <summary>
''' Window that opens at a position stored in Module1, redraws Module1's figure data each time it
''' moves, and keeps Form1 topmost only while it has focus; destroying its handle disposes Form1,
''' and the system Close command is swallowed.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Inverts whatever ControlBox setting the designer gave.
        ControlBox = Not ControlBox
        Text = "　座　標　平　面"

        Left = Module1.PosForm2Left
        Top = Module1.PosForm2Top
    End Sub

    Private Sub Form2_ReMove(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        Module1.DrawLines(Module1.FigureData)
    End Sub

    Private Sub Form2_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        Form1.Dispose()
    End Sub
    Private Sub Form2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Hands focus back to Form1 as soon as this window first appears.
        Form1.Focus()
    End Sub

    Private Sub Form2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub
    Private Sub Form2_focus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Form1.TopMost = True

        'フォーカスを取得したとき
    End Sub
    Private Sub Form2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        'フォーカスを失ったとき
        Form1.TopMost = False
    End Sub

    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
        End If
    End Sub
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        If m.Msg = 274 Then
            ' 274 is WM_SYSCOMMAND; masking with FFF0 drops the low four bits Windows uses
            ' internally, so any SC_CLOSE variant (title-bar X, Alt+F4) is discarded here.
            If (m.WParam.ToInt64() And &HFFF0L) = &HF060L Then
                Return
            End If

        End If

        MyBase.WndProc(m)
    End Sub

End Class
