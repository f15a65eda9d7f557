Imports System.IO

'利用者の操作ごとのテスト。stubs/orca-db.sh の ORCA 代用データベースを使う
Public Class ProgramTests
    ''' <summary>
    ''' Port of the ORCA database used by the tests: ORCA_PORT when it is set, otherwise 15432.
    ''' </summary>
    Private ReadOnly strPort As String = If(Environment.GetEnvironmentVariable("ORCA_PORT"), "15432")

    '設定ファイルを消して ORCA の接続先を書き、試用で frmMain を開く
    Private Function Start_Main(Optional ByVal blnORCA As Boolean = True) As frmMain
        Dim frm As New frmMain
        ' Deleting the file also drops StartDay, so each start begins a fresh trial with the full
        ' period.
        File.Delete(Get_SettingFile())
        If blnORCA Then
            Save_Setting("ORCAIPAddress", "127.0.0.1")
            Save_Setting("ORCAPort", strPort)
        End If
        ' The first modal window is the pass dialog; choosing trial lets frmMain finish opening.
        Run(Sub() frm.Show(), Sub(frmW) CType(frmW, frmKaniPass).cmdTrial.PerformClick())
        Return frm
    End Function

    Private Function Search(ByVal frm As frmMain, ByVal strKa As String, ByVal strDoctor As String, ByVal blnSortCode As Boolean) As String()
        frm.cmbKa.Text = strKa
        frm.cmbDoctor.Text = strDoctor
        ' Both option buttons are set so that exactly one sort order is chosen; False means kana
        ' order.
        frm.optSortCode.Checked = blnSortCode
        frm.optSortKana.Checked = Not blnSortCode
        Run(Sub() frm.cmdSearch.PerformClick())
        ' Column 3 holds the patient number, so the result lists the found patients in grid order.
        Return frm.dgvData.Rows.Cast(Of DataGridViewRow).Select(Function(objRow) CStr(objRow.Cells(3).Value)).ToArray
    End Function

    <Fact>
    Public Sub Trial_Start_Opens_Main_And_End_Closes_It()
        Dim strDay As String = ""
        Dim frm As New frmMain
        File.Delete(Get_SettingFile())
        Run(Sub() frm.Show(), Sub(frmW)
                                  strDay = CType(frmW, frmKaniPass).lblDay.Text
                                  CType(frmW, frmKaniPass).cmdTrial.PerformClick()
                              End Sub)
        ' On the first day no days have passed, so the full period of 35 days remains.
        Assert.Equal("試用期間の残り日数：35日", strDay)
        Assert.Equal("ORCA受付データ編集 - 試用中", frm.Text)
        Assert.Equal(Date.Today.ToString("yyyy/MM/dd"), Get_Setting("StartDay"))
        frm.cmdEnd.PerformClick()
        Assert.True(frm.IsDisposed)

        ' Started without ORCA settings, the menu's end item must still close and dispose the
        ' form.
        frm = Start_Main(False)
        frm.mnuFileEnd.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub Used_Up_Trial_And_Refused_Pass_End_The_Program()
        Dim strDay As String = ""
        Dim blnTrial As Boolean = True
        Dim frm As New frmKaniPass
        ' A start 35 days back leaves 35 - 35 = 0 days, so the trial button must be disabled.
        Save_Setting("StartDay", Date.Today.AddDays(-35).ToString("yyyy/MM/dd"))
        ' The refused pass raises a message box, which Run closes by itself without using an
        ' answer; the second answer then closes the pass dialog that is still open, leaving
        ' intUserComplet at -1.
        Run(Sub() frm.ShowDialog(), Sub(frmW)
                                        strDay = frm.lblDay.Text
                                        blnTrial = frm.cmdTrial.Enabled
                                        frm.txtPass.Text = "7B4-92A-0001"
                                        frm.cmdRegist.PerformClick()
                                    End Sub, Sub(frmW) frmW.Close())
        frm.Dispose()
        Assert.Equal("試用期間の残り日数：0日", strDay)
        Assert.False(blnTrial)
        Assert.Equal({"パスワードが正しくありません。"}, Messages)
        Assert.Equal(-1, intUserComplet)
    End Sub

    <Fact>
    Public Sub Start_Connects_And_Loads_Master_Lists()
        Dim frm As frmMain = Start_Main()
        Assert.True(blnOpenORCADB)
        ' Combo items are written as code, hyphen and name, with each doctor code already stripped
        ' of its first character.
        Assert.Equal({"01-内科", "13-整形外科"}, frm.cmbKa.Items.Cast(Of String))
        Assert.Equal({"0001-山田　太郎", "0002-鈴木　花子"}, frm.cmbDoctor.Items.Cast(Of String))
        Assert.Equal("薬のみ", ORCA_Get_UketukeNaiyo_Name("02"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Search_Fills_Grid_With_Filters_And_Sort_Orders()
        Dim frm As frmMain = Start_Main()
        ' False sorts by kana; the later call with True sorts by patient number.
        Assert.Equal({"00003", "00002", "00001"}, Search(frm, "", "", False))
        Dim objRow As DataGridViewRow = frm.dgvData.Rows(0)
        ' Columns in order: reception day, reception time, accounting time as HH:mm, patient
        ' number, name, sex, birth date in era form, department, doctor and reception content, the
        ' last three as code and name.
        Assert.Equal({Date.Today.ToString("yyyy/MM/dd"), "09:00:00", "09:30", "00003", "佐藤　一郎", "男", "S55.01.01", "01-内科", "0001-山田　太郎", "01-診察"},
                     objRow.Cells.Cast(Of DataGridViewCell).Take(10).Select(Function(objCell) CStr(objCell.Value)))
        ' A row without an accounting time shows that cell as empty.
        Assert.Equal({"女", ""}, {frm.dgvData.Rows(1).Cells(5).Value, frm.dgvData.Rows(1).Cells(2).Value})
        Assert.Equal({"00002", "00003", "00001"}, Search(frm, "", "", True))
        ' Department and doctor filters combine, so a row must match both.
        Assert.Equal({"00002"}, Search(frm, "13-整形外科", "", True))
        Assert.Equal({"00002", "00001"}, Search(frm, "", "0002-鈴木　花子", True))
        Assert.Equal({"00001"}, Search(frm, "01-内科", "0002-鈴木　花子", True))
        ' A day with no receptions leaves the grid empty and shows no message.
        frm.txtSDay.Value = Date.Today.AddDays(1)
        Assert.Empty(Search(frm, "", "", True))
        Assert.Empty(Messages)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Picking_A_Reception_Shows_Its_Times()
        Dim frm As frmMain = Start_Main()
        Search(frm, "", "", False)
        ' Moving the current cell selects the row and fills the time boxes and strNowPatientID.
        frm.dgvData.CurrentCell = frm.dgvData.Rows(1).Cells(3)
        Assert.Equal({"09:00:00", "", "2"}, {frm.txtUTime.Text, frm.txtKTime.Text, strNowPatientID})
        frm.Close()
    End Sub

    <Fact>
    Public Sub Saving_Writes_Checked_Times()
        Dim frm As frmMain = Start_Main()
        Search(frm, "", "", False)
        frm.dgvData.CurrentCell = frm.dgvData.Rows(2).Cells(3)
        ' 25 hours is out of range, so the save is refused with a message before anything is
        ' written.
        frm.txtUTime.Text = "25:00:00"
        Run(Sub() frm.cmdSave.PerformClick())
        Assert.Equal({"受付時刻を認識できません。"}, Messages)
        frm.txtUTime.Text = "10:20:00"
        frm.txtKTime.Text = "10:7x"
        Run(Sub() frm.cmdSave.PerformClick())
        Assert.Equal({"会計時刻を認識できません。"}, Messages)
        ' Both refused saves leave the stored times as they were: reception 101500 and accounting
        ' 0.
        Assert.Equal("101500 0", Read_Times("3"))

        frm.txtKTime.Text = "10:45"
        Run(Sub() frm.cmdSave.PerformClick())
        Assert.Equal({"データを変更しました。"}, Messages)
        Assert.Equal({"10:20:00", "10:45"}, {frm.dgvData.Rows(2).Cells(1).Value, frm.dgvData.Rows(2).Cells(2).Value})
        ' An HH:mm accounting time is stored as four digits, an HH:mm:ss one as six, and an empty
        ' box as "0".
        Assert.Equal("102000 1045", Read_Times("3"))
        frm.txtKTime.Text = "10:50:30"
        Run(Sub() frm.cmdSave.PerformClick())
        Assert.Equal("102000 105030", Read_Times("3"))
        frm.txtKTime.Text = ""
        Run(Sub() frm.cmdSave.PerformClick())
        Assert.Equal({"データを変更しました。"}, Messages)
        Assert.Equal("102000 0", Read_Times("3"))
        frm.Close()
    End Sub

    Private Function Read_Times(ByVal strPtID As String) As String
        ' ptid is numeric in the table, hence the cast; the day is today as yyyyMMdd.
        Assert.Equal(0, Execute_QueryNpgSQL("SELECT uketime,kaikeitime FROM tbl_uketuke WHERE ptid=CAST(@p1 AS numeric) AND ukeymd=@p2", 1, strPtID, Date.Today.ToString("yyyyMMdd")))
        NpgsqlDataRdr.Read()
        ' Assigning to the function name sets its result before the reader is closed.
        Read_Times = NpgsqlDataRdr.Item(0).ToString.Trim & " " & NpgsqlDataRdr.Item(1).ToString.Trim
        NpgsqlDataRdr.Close()
    End Function

    <Fact>
    Public Sub ORCA_Setting_Saves_And_Reconnects()
        Dim strShown As String = ""
        Dim frm As frmMain = Start_Main(False)
        Run(Sub() frm.mnuToolORCA.PerformClick(), Sub(frmW)
                                                     Dim frmSet As frmORCASetting2_2 = frmW
                                                     strShown = frmSet.txtIPAddress.Text & ":" & frmSet.txtPort.Text
                                                     frmSet.txtIPAddress.Text = "127.0.0.1"
                                                     frmSet.txtPort.Text = strPort
                                                     frmSet.cmdSave.PerformClick()
                                                 End Sub)
        ' With the setting file deleted the host is empty and the port shows its default of 5432.
        Assert.Equal(":5432", strShown)
        Assert.Empty(Messages)
        Assert.True(blnOpenORCADB)

        Run(Sub() frm.mnuToolORCA.PerformClick(), Sub(frmW)
                                                     Dim frmSet As frmORCASetting2_2 = frmW
                                                     strShown = frmSet.txtIPAddress.Text & ":" & frmSet.txtPort.Text
                                                     ' Port 1 is expected to refuse the connection, so
                                                     ' saving shows a message and clears blnOpenORCADB.
                                                     frmSet.txtPort.Text = "1"
                                                     frmSet.cmdSave.PerformClick()
                                                 End Sub)
        Assert.Equal("127.0.0.1:" & strPort, strShown)
        Assert.Equal({"ORCAと接続できません。"}, Messages)
        Assert.False(blnOpenORCADB)
        frm.Close()
    End Sub

    <Fact>
    Public Sub About_Shows_Version_And_Manual_Needs_Pdf()
        Dim strVersion As String = ""
        Dim frm As frmMain = Start_Main(False)
        Run(Sub() frm.mnuHelpAbout.PerformClick(), Sub(frmW)
                                                      strVersion = CType(frmW, frmAbout2).lblVersion.Text
                                                      CType(frmW, frmAbout2).cmdOK.PerformClick()
                                                  End Sub)
        Assert.Equal("バージョン " & GetType(frmMain).Assembly.GetName.Version.ToString, strVersion)
        ' Without manual.pdf in the program folder the manual item stays disabled; creating the
        ' file enables it at the next start.
        Assert.False(frm.mnuHelpManual.Enabled)
        frm.Close()

        File.WriteAllText(Get_AppPath() & "\manual.pdf", "%PDF-1.4")
        Try
            frm = Start_Main(False)
            Assert.True(frm.mnuHelpManual.Enabled)
            frm.Close()
        Finally
            File.Delete(Get_AppPath() & "\manual.pdf")
        End Try
    End Sub

    <Fact>
    Public Sub Conversions_Of_ORCA_Dates_And_Times()
        Assert.Equal("2026/12/15", Convert_ORCADate("20261215"))
        Assert.Equal("10:30:15", Convert_Time_Uketuke("103015"))
        Assert.Equal({"10:30", "10:30", ""}, {Convert_Time_Kaikei("103000"), Convert_Time_Kaikei("1030"), Convert_Time_Kaikei("0")})
        ' Each era's first day is checked against the day before it, which still belongs to the
        ' earlier era, e.g. "20190430" gives H31; a day before the earliest start, month 13 and an
        ' empty string all give "".
        Assert.Equal({"R01.05.01", "H31.04.30", "S64.01.07", "T01.07.30", "M01.09.08", "", "", ""},
                     {"20190501", "20190430", "19890107", "19120730", "18680908", "18680907", "19801301", ""}.Select(Function(strW) Convert_ORCADate_Wareki2(strW)))
    End Sub
End Class
