Imports Npgsql
Imports System
Imports System.IO

''' <summary>
''' Lists the reception records of one day in dgvData and lets the user edit the reception and
''' accounting times of the selected row. Selecting a row copies its hidden keys into the shared
''' strNow* fields. Saving then writes the two times back with an UPDATE keyed on those fields, so a
''' save always applies to the row that was last selected.
''' </summary>
Public Class frmMain
    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks both time boxes and runs Update_Uketuke. After a successful update, the new times are
    ''' copied into the current grid row so the grid matches the database without a new search.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim intRC As Integer
        Dim intRow As Integer = 0
        Dim strWDate As String
        ' An empty grid means no row has supplied the strNow* keys that the UPDATE needs, so there
        ' is nothing to save.
        If dgvData.Rows.Count < 1 Then Exit Sub

        ' The time is checked by joining it to today's date and asking IsDate. For example,
        ' "09:30" gives a valid date-time, while "25:00" does not, so the save stops.
        strWDate = Date.Today.ToString("yyyy/MM/dd") & " " & txtUTime.Text
        If IsDate(strWDate) = False Then
            MessageBox.Show("受付時刻を認識できません。", "保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        strWDate = Date.Today.ToString("yyyy/MM/dd") & " " & txtKTime.Text
        ' The accounting time may be left empty. In that case the check is skipped and
        ' Update_Uketuke stores "0" for it.
        If txtKTime.Text.Length > 0 AndAlso IsDate(strWDate) = False Then
            MessageBox.Show("会計時刻を認識できません。", "保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        intRC = Update_Uketuke()
        ' Only a return of exactly 1 from Update_Uketuke counts as success. Any other value,
        ' including -1 after a caught exception, shows the error message and leaves the grid
        ' unchanged.
        If intRC = 1 Then
            With dgvData
                ' This is the same current row whose keys dgvData_SelectionChanged stored, so the
                ' grid and the database change the same record.
                intRow = .CurrentCellAddress.Y
                .Rows(intRow).Cells(1).Value = txtUTime.Text
                .Rows(intRow).Cells(2).Value = txtKTime.Text
            End With
            MessageBox.Show("データを変更しました。", "データ変更", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("データの更新ができません。", "変更エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Builds a SELECT that joins reception rows with patient info and patient number tables. It
    ''' filters on the chosen day, and optionally on department and doctor, then hands the text to
    ''' Set_Data to refill the grid.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim strWKa As String()
        Dim strWDoctor As String()
        Dim strWSQL As String
        Dim strWHere1 As String
        Dim strWKa1 As String = ""
        Dim strWDoctor1 As String = ""
        Dim strWOrder As String = ""
        Dim intRC As Integer

        '-----------
        If IsDate(txtSDay.Text) = False Then
            MessageBox.Show("受付日を指定して下さい。", "開始エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        strWSQL = "select tbl_uketuke.* ,kananame,sex,tbl_ptinf.name,birthday,ptnum"
        strWSQL = strWSQL & " from tbl_uketuke"
        strWSQL = strWSQL & " INNER JOIN tbl_ptinf ON tbl_uketuke.ptid=tbl_ptinf.ptid INNER JOIN tbl_ptnum ON tbl_ptinf.ptid = tbl_ptnum.ptid"
        ' The date text loses its slashes to match the ukeymd column's form. For example,
        ' "yyyy/MM/dd" becomes "yyyyMMdd".
        strWHere1 = " WHERE ukeymd='" & txtSDay.Text.Replace("/", "") & "'"

        If cmbKa.Text.Length > 0 Then
            ' The combo items are built in frmMain_Load as "code-name", so the part before the
            ' first hyphen is the code. For example, "01-name" gives "01".
            strWKa = cmbKa.Text.Split("-"c)
            strWKa1 = " AND sryka='" & strWKa(0).Trim.Replace("'", "''") & "'"
        End If
        If cmbDoctor.Text.Length > 0 Then
            strWDoctor = cmbDoctor.Text.Split("-"c)
            ' Doctor codes are stored in drcd with a leading "1". For example, choosing
            ' "0001-name" filters on drcd='10001', and Set_Data strips that first character again
            ' for display.
            strWDoctor1 = " AND drcd='1" & strWDoctor(0).Trim.Replace("'", "''") & "'"
        End If
        ' Both orders sort by reception time first. The radio button only decides the tie-break:
        ' patient number or kana name.
        If optSortCode.Checked Then
            strWOrder = " ORDER BY uketime,ptnum"
        Else
            strWOrder = " ORDER BY uketime,kananame"
        End If
        intRC = Set_Data(strWSQL & strWHere1 & strWKa1 & strWDoctor1 & strWOrder)
    End Sub

    ''' <summary>
    ''' Copies the selected row's times into the edit boxes and its patient code, patient ID,
    ''' reception ID and display date into the strNow* fields that Update_Uketuke uses in its WHERE
    ''' clause. Any exception is ignored, which leaves whatever was assigned before it.
    ''' </summary>
    Private Sub dgvData_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvData.SelectionChanged
        Dim intRow As Integer

        Try
            If dgvData.Rows.Count < 1 Then Exit Sub
            intRow = dgvData.CurrentCellAddress.Y
            With dgvData
                txtUTime.Text = .Rows(intRow).Cells(1).Value
                txtKTime.Text = .Rows(intRow).Cells(2).Value
                strNowPatientCode = .Rows(intRow).Cells(3).Value
                ' Columns 10 and 11 hold the ptid and ukeid values that Set_Data fills in. Column
                ' 0 holds the display date, which Update_Uketuke turns back into the stored form.
                strNowPatientID = .Rows(intRow).Cells(10).Value
                strNowUketukeID = .Rows(intRow).Cells(11).Value
                strNowUketukeDay = .Rows(intRow).Cells(0).Value
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the frmKaniPass dialog, reads the command line, loads connection settings and connects
    ''' if an address is set. It then fills the department and doctor combos and builds the grid
    ''' columns. Set_Grid must run before any search, because Set_Data writes into fixed column
    ''' indexes.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intRC As Integer
        Dim intLoop As Integer
        Dim strCmd As String

        intFreeDay = 35
        strProductID1 = "7B4"
        strProductID2 = "92A"
        intPassHoushiki = 1
        strMemberHP = "http://www.vendor.example/pass/member_orca_uketuke_edit.htm"
        Dim frmKaniPass2 As New frmKaniPass
        frmKaniPass2.ShowInTaskbar = False
        frmKaniPass2.ShowDialog(Me)
        frmKaniPass2.Dispose()
        frmKaniPass2 = Nothing

        strCmd = Get_CommandLine()
        intDedbugMode = 0
        ' A command line equal to the debug token after trimming sets both flags to 1 and is then
        ' reduced to an empty string. Any other command line is kept unchanged in
        ' strStartUpCommand.
        If strCmd.Length > 0 Then
            If strCmd.Trim = "Debug55" Then
                intUserComplet = 1
                intDedbugMode = 1
                strCmd = strCmd.Replace("Debug55", "").Trim
            End If
        End If
        strStartUpCommand = strCmd
        ' An intUserComplet of -1 ends the program immediately with End. A value of 0 leaves it
        ' running with a trial suffix on the title.
        If intUserComplet = -1 Then End
        If intUserComplet = 0 Then
            Me.Text = Me.Text & " - 試用中"
        End If

        ' A connection is tried only when an address is configured. A failure shows a message but
        ' loading continues.
        intRC = Get_Sys_ORCA2()
        If strORCAIPAddress.Length > 0 Then
            intRC = Open_ORCA_DB()
            If intRC <> 0 Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                MessageBox.Show("ORCAと接続できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        ' Master lists are read only while the connection flag is set, so the combos can stay
        ' empty if the connection failed.
        If blnOpenORCADB = True Then
            intORCAKaCount = ORCA_Get_Ka_Data()
            intORCADoctorCount = ORCA_Get_Doctor()
            intORCAUketukeNaiyoCount = ORCA_Get_Master_UketukeDatail()
        End If

        If intORCAKaCount > 0 Then
            ' The master arrays are read from index 1 up to the count. Each item uses the
            ' "code-name" form that cmdSearch_Click splits on the hyphen.
            For intLoop = 1 To intORCAKaCount
                cmbKa.Items.Add(strORCAKaCode(intLoop) & "-" & strORCAKaName(intLoop))
            Next
        End If
        If intORCADoctorCount > 0 Then
            For intLoop = 1 To intORCADoctorCount
                cmbDoctor.Items.Add(strORCADoctorCode(intLoop) & "-" & strORCADoctorName(intLoop))
            Next
        End If
        intRC = Set_Grid()
        ' The help item is enabled only when manual.pdf sits in the application folder.
        If File.Exists(Get_AppPath() & "\manual.pdf") = True Then
            mnuHelpManual.Enabled = True
        Else
            mnuHelpManual.Enabled = False
        End If
        ' The picker is set to today, but no search runs until the user presses the search button.
        txtSDay.Value = Date.Today

    End Sub

    Private Sub mnuFileEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileEnd.Click
        Me.Close()
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim frmAbout1 As New frmAbout2
        frmAbout1.ShowInTaskbar = False
        frmAbout1.ShowDialog(Me)
        frmAbout1.Dispose()
        frmAbout1 = Nothing
    End Sub

    Private Sub mnuHelpManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpManual.Click
        Try
            System.Diagnostics.Process.Start(Get_AppPath2() & "\manual.pdf")
        Catch ex As System.ComponentModel.Win32Exception
            'Mono 6.8 は文書を既定のアプリで開けない (mono/mono#19836) ので xdg-open に渡す
            System.Diagnostics.Process.Start("xdg-open", Get_AppPath2() & "/manual.pdf")
        End Try
    End Sub

    Private Sub mnuToolOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolOption.Click
    End Sub

    ''' <summary>
    ''' After the settings dialog closes, the connection is reopened if an address is set, so new
    ''' settings apply without a restart. The combos are not refilled here.
    ''' </summary>
    Private Sub mnuToolORCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolORCA.Click
        Dim intRC As Integer = 0
        Dim frmORCASetting1 As New frmORCASetting2_2

        frmORCASetting1.ShowInTaskbar = False
        frmORCASetting1.ShowDialog(Me)
        frmORCASetting1.Dispose()
        frmORCASetting1 = Nothing

        If strORCAIPAddress.Length > 0 Then
            intRC = Open_ORCA_DB()
            If intRC <> 0 Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                MessageBox.Show("ORCAと接続できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the grid, runs the query through Execute_QueryNpgSQL in mode 1, and reads the shared
    ''' NpgsqlDataRdr into twelve cells per row. It returns 0 when it finishes, including when no
    ''' rows come back, and -1 when an exception is caught.
    ''' </summary>
    Private Function Set_Data(ByVal strWSQL As String) As Integer
        Dim intRC As Integer = -1
        Dim intTblCount As Integer = 0
        Dim intLoop1 As Integer = 0
        Dim intNowRowCount As Integer
        Dim intNowRow As Integer = 0
        Dim strWBuf As String
        Dim strWDoctor As String = ""
        Dim strKanaName As String = ""

        Try
            With dgvData
                ' Hiding the grid while rows are removed avoids a redraw for each removal.
                .Visible = False

                If .Rows.Count > 0 Then
                    ' The count is taken once when the loop starts and row 0 is removed that many
                    ' times, so every row goes.
                    For intLoop1 = 1 To .Rows.Count
                        .Rows.RemoveAt(0)
                    Next
                End If
                .Visible = True
            End With

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            intRC = Execute_QueryNpgSQL(strWSQL, 1)
            ' A missing reader or one without rows leaves the grid empty and skips the filling.
            If NpgsqlDataRdr IsNot Nothing AndAlso NpgsqlDataRdr.HasRows Then
                ' Starting at -1 makes the first Rows.Add land on index 0, so intNowRow always
                ' names the row just added.
                intNowRow = -1
                intNowRowCount = 0
                With dgvData
                    .Visible = False
                    Do While NpgsqlDataRdr.Read()
                        intNowRow = intNowRow + 1
                        .Rows.Add()
                        .Rows(intNowRow).Cells(0).Value = Convert_ORCADate(NpgsqlDataRdr.Item("ukeymd").ToString)
                        .Rows(intNowRow).Cells(1).Value = Convert_Time_Uketuke(NpgsqlDataRdr.Item("uketime").ToString.Trim)
                        .Rows(intNowRow).Cells(2).Value = Convert_Time_Kaikei(NpgsqlDataRdr.Item("kaikeitime").ToString.Trim)
                        .Rows(intNowRow).Cells(3).Value = NpgsqlDataRdr.Item("ptnum").ToString.Trim
                        .Rows(intNowRow).Cells(4).Value = NpgsqlDataRdr.Item("name").ToString.Trim
                        ' Only a sex value of "1" shows 男. Every other value, including an empty
                        ' one, shows 女.
                        If NpgsqlDataRdr.Item("sex").ToString = "1" Then
                            .Rows(intNowRow).Cells(5).Value = "男"
                        Else
                            .Rows(intNowRow).Cells(5).Value = "女"
                        End If

                        .Rows(intNowRow).Cells(6).Value = Convert_ORCADate_Wareki2(NpgsqlDataRdr.Item("birthday").ToString)

                        strWBuf = NpgsqlDataRdr.Item("sryka").ToString
                        ' The department cell stays blank when the record has no department code.
                        If strWBuf.Length > 0 Then
                            .Rows(intNowRow).Cells(7).Value = strWBuf & "-" & ORCA_Get_KaName(strWBuf)
                        End If

                        strWBuf = NpgsqlDataRdr.Item("drcd").ToString
                        ' The first character of drcd is dropped, which removes the "1" prefix
                        ' that cmdSearch_Click adds to the doctor filter.
                        strWDoctor = strWBuf.Substring(1, strWBuf.Length - 1)
                        .Rows(intNowRow).Cells(8).Value = strWDoctor & "-" & ORCA_Get_Doctor_Name(strWDoctor)

                        strWBuf = NpgsqlDataRdr.Item("srynaiyo").ToString
                        .Rows(intNowRow).Cells(9).Value = strWBuf & "-" & ORCA_Get_UketukeNaiyo_Name(strWBuf)

                        .Rows(intNowRow).Cells(10).Value = NpgsqlDataRdr.Item("ptid").ToString.Trim
                        .Rows(intNowRow).Cells(11).Value = NpgsqlDataRdr.Item("ukeid").ToString.Trim
                    Loop
                    .Visible = True
                End With
                ' The reader is closed after its last row has been read.
                NpgsqlDataRdr.Close()
                dgvData.Focus()
            End If

            ' The edit boxes and strNow* keys are primed from the first row, since intNowRowCount
            ' stays 0. This lets a save work even before the user clicks a row.
            If dgvData.Rows.Count > 0 Then
                With dgvData
                    txtUTime.Text = .Rows(0).Cells(1).Value
                    txtKTime.Text = .Rows(0).Cells(2).Value
                    strNowPatientCode = .Rows(intNowRowCount).Cells(3).Value
                    strNowPatientID = .Rows(intNowRowCount).Cells(10).Value
                    strNowUketukeID = .Rows(intNowRowCount).Cells(11).Value
                    strNowUketukeDay = .Rows(intNowRowCount).Cells(0).Value
                End With
            End If
            intRC = 0
        Catch Ex As Exception
            ' On an error the grid is made visible again and the cursor is reset, and intRC stays
            ' -1.
            dgvData.Visible = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MessageBox.Show(Ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Return intRC
    End Function
    ''' <summary>
    ''' Adds the twelve columns whose indexes Set_Data, dgvData_SelectionChanged and cmdSave_Click
    ''' rely on. Calling it a second time would add a second set of columns.
    ''' </summary>
    Private Function Set_Grid() As Integer
        Dim intRC As Integer = 0
        Dim objCol As DataGridViewColumn
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try
            With dgvData
                .Visible = False
                .RowTemplate.Height = 30
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns.Add("column1", "受付日")
                .Columns(0).HeaderText = "受付日"
                .Columns(0).Width = 90
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .Columns.Add("column2", "受付時刻")
                .Columns(1).HeaderText = "受付時刻"
                .Columns(1).Width = 90
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .Columns.Add("column3", "会計時刻")
                .Columns(2).HeaderText = "会計時刻"
                .Columns(2).Width = 90
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .Columns.Add("column4", "患者番号")
                .Columns(3).HeaderText = "患者番号"
                .Columns(3).Width = 100
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column5", "患者名")
                .Columns(4).HeaderText = "患者名"
                .Columns(4).Width = 120
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column6", "性")
                .Columns(5).HeaderText = "性"
                .Columns(5).Width = 40
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .Columns.Add("column7", "生年月日")
                .Columns(6).HeaderText = "生年月日"
                .Columns(6).Width = 90
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .Columns.Add("column8", "診療科")
                .Columns(7).HeaderText = "診療科"
                .Columns(7).Width = 120
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column9", "医師名")
                .Columns(8).HeaderText = "医師名"
                .Columns(8).Width = 120
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column10", "診療内容")
                .Columns(9).HeaderText = "診療内容"
                .Columns(9).Width = 160
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                .Columns.Add("column11", "患者ID")
                .Columns(10).HeaderText = "患者ID"
                ' Columns 10 and 11 are only 10 pixels wide, so the patient ID and reception ID
                ' are barely visible but still available as update keys.
                .Columns(10).Width = 10
                .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns.Add("column12", "受付番号")
                .Columns(11).HeaderText = "受付番号"
                .Columns(11).Width = 10
                .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            End With
            ' Column sorting is turned off so the rows keep the order from the SQL ORDER BY.
            For Each objCol In dgvData.Columns
                objCol.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgvData.Visible = True

            intRC = 0
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            intRC = -1
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Builds an UPDATE of uketime and kaikeitime for the record keyed by the strNow* fields and
    ''' runs it through Execute_QueryNpgSQL in mode 0. It returns that call's result, or -1 after a
    ''' caught exception.
    ''' </summary>
    Private Function Update_Uketuke() As Integer
        Dim intRC As Integer
        Dim strCMD As String
        Dim strWhere As String
        Dim strWUTime As String = ""
        Dim strWKTime As String = "0"

        strCMD = ""
        strWhere = ""
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Colons are removed before storing, so "09:30" becomes "0930".
            strWUTime = txtUTime.Text.Replace(":", "")
            If txtKTime.Text.Length > 0 Then strWKTime = txtKTime.Text.Replace(":", "")

            strCMD = "UPDATE tbl_uketuke Set uketime='" & strWUTime.Replace("'", "''") & "',kaikeitime='" & strWKTime.Replace("'", "''") & "'"
            ' The day comes from the grid's display date with its slashes removed. For example,
            ' "yyyy/MM/dd" becomes "yyyyMMdd", matching the filter form used in cmdSearch_Click.
            strWhere = " WHERE ptid=" & strNowPatientID & " AND ukeymd='" & strNowUketukeDay.Replace("/", "") & "' AND ukeid=" & strNowUketukeID

            ' The return value goes straight back to cmdSave_Click, which treats 1 as success.
            intRC = Execute_QueryNpgSQL(strCMD & strWhere, 0)

        Catch Ex As Exception
            MessageBox.Show(Ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            intRC = -1
        End Try
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Return intRC
    End Function

End Class
