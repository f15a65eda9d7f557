'テストの間に開いたモーダル画面に順に答え、メッセージボックスの文言を Messages に集める
Friend Module Dialogs
    Friend Messages As New List(Of String)
    Private objAnswers As Queue(Of Action(Of Form))
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread even inside a modal loop, so every 100 ms it
    ''' can reach dialogs opened by the tested action.
    ''' </summary>
    Private WithEvents objTimer As New Timer With {.Interval = 100}

    Friend Sub Run(ByVal objAction As Action, ByVal ParamArray objDialogAnswers() As Action(Of Form))
        Messages.Clear()
        objAnswers = New Queue(Of Action(Of Form))(objDialogAnswers)
        objTimer.Start()
        Try
            objAction()
        Finally
            objTimer.Stop()
        End Try
        ' Fails the test when a prepared answer was never used.
        Assert.Empty(objAnswers)
    End Sub

    Private Sub objTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles objTimer.Tick
        Dim frmTop As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(frmW) frmW.Modal)
        If frmTop Is Nothing Then Exit Sub
        If frmTop.GetType.Name = "MessageBoxForm" Then
            ' Reads the text from a private field, so this depends on the internal message box
            ' form of the Windows Forms implementation in use.
            Messages.Add(frmTop.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmTop))
            frmTop.Close()
        Else
            '答えが尽きた画面は閉じる (テストが止まらないように)
            Dim objAnswer As Action(Of Form) = If(objAnswers.Count > 0, objAnswers.Dequeue(), Sub(frmW) frmW.Close())
            ' BeginInvoke runs the answer after this tick returns, so an answer that opens or
            ' closes forms does not run inside the timer handler.
            frmTop.BeginInvoke(Sub() objAnswer(frmTop))
        End If
    End Sub
End Module
