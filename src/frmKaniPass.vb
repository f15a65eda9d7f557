''' <summary>
''' Decides at start-up whether the program runs on trial, as registered, or not at all, and hands
''' the choice back through the shared intUserComplet: 1 after an accepted pass, 0 for trial, -1 for
''' ending. The first load stores today as StartDay in the setting file. Each load counts the
''' remaining days from it and disables the trial button once none are left, and the caller reads
''' intUserComplet after the dialog closes.
''' </summary>
Public Class frmKaniPass
    Private Sub frmKaniPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strWDay As String
        Dim intWDays As Integer = 0

        ' Reset first so that closing the window by its frame counts as ending rather than trial.
        intUserComplet = -1
        '初回起動日を記録し、その日から intFreeDay 日間を試用期間とする
        strWDay = Get_Setting("StartDay")
        If strWDay.Length = 0 Then
            strWDay = Date.Today.ToString("yyyy/MM/dd")
            Save_Setting("StartDay", strWDay)
        End If
        If IsDate(strWDay) AndAlso CDate(strWDay) <= Date.Today Then
            ' With intFreeDay 35 and a StartDay six days back, 35 - 6 = 29 days remain; an
            ' unreadable or future StartDay keeps intWDays at 0 and so ends the trial.
            intWDays = intFreeDay - (Date.Today - CDate(strWDay)).Days
        End If
        If intWDays < 0 Then intWDays = 0
        lblDay.Text = "試用期間の残り日数：" & intWDays & "日"
        cmdTrial.Enabled = (intWDays > 0)
    End Sub

    Private Sub cmdRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegist.Click
        If WakoKaniPass.KaniPassCheck.Check_Pass(strProductID1, strProductID2, intPassHoushiki, txtPass.Text.Trim) = 0 Then
            intUserComplet = 1
            Me.Close()
        Else
            MessageBox.Show("パスワードが正しくありません。", "登録エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub cmdTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrial.Click
        intUserComplet = 0
        Me.Close()
    End Sub

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        intUserComplet = -1
        Me.Close()
    End Sub

    Private Sub lnkMemberHP_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMemberHP.LinkClicked
        Try
            System.Diagnostics.Process.Start(strMemberHP)
        Catch ex As Exception
            MessageBox.Show("ホームページを開けません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
