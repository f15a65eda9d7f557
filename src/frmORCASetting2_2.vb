''' <summary>
''' Edits the ORCA host and port kept in the setting file: loading shows the values Get_Sys_ORCA2
''' read, and saving writes both keys, stops at the first failed write, then reloads the shared
''' globals before closing.
''' </summary>
Public Class frmORCASetting2_2
    Private Sub frmORCASetting2_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intRC As Integer

        intRC = Get_Sys_ORCA2()
        txtIPAddress.Text = strORCAIPAddress
        txtPort.Text = strORCAPort
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim intRC As Integer

        If Save_Setting("ORCAIPAddress", txtIPAddress.Text.Trim) <> 0 Then Exit Sub
        If Save_Setting("ORCAPort", txtPort.Text.Trim) <> 0 Then Exit Sub
        intRC = Get_Sys_ORCA2()
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
