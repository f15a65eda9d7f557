Imports Npgsql
Imports System.IO

Module modORCA
    '選択中の受付
    Public strNowPatientCode As String = ""
    Public strNowPatientID As String = ""
    Public strNowUketukeID As String = ""
    Public strNowUketukeDay As String = ""

    'ORCA接続設定
    Public strORCAIPAddress As String = ""
    Public strORCAPort As String = "5432"
    ''' <summary>
    ''' True only after the latest Open_ORCA_DB succeeded, since each call resets it to False first.
    ''' </summary>
    Public blnOpenORCADB As Boolean = False
    ''' <summary>
    ''' One reader shared by every query on objORCAConn; Execute_QueryNpgSQL closes any open one
    ''' before running the next command.
    ''' </summary>
    Public NpgsqlDataRdr As NpgsqlDataReader
    Private objORCAConn As NpgsqlConnection

    'ORCAマスタ (1から)
    Public intORCAKaCount As Integer = 0
    Public strORCAKaCode() As String
    Public strORCAKaName() As String
    Public intORCADoctorCount As Integer = 0
    Public strORCADoctorCode() As String
    Public strORCADoctorName() As String
    Public intORCAUketukeNaiyoCount As Integer = 0
    Public strORCAUketukeNaiyoCode() As String
    Public strORCAUketukeNaiyoName() As String

    '起動・試用
    Public intDedbugMode As Integer = 0
    Public strStartUpCommand As String = ""
    Public intFreeDay As Integer
    Public strProductID1 As String = ""
    Public strProductID2 As String = ""
    Public intPassHoushiki As Integer
    Public strMemberHP As String = ""
    Public intUserComplet As Integer = -1

    Public Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New frmMain)
    End Sub

    Public Function Get_CommandLine() As String
        ' Drops argument 0, the executable path, and rejoins the rest with single spaces, so
        ' quoting around arguments that held spaces is lost.
        Return String.Join(" ", Environment.GetCommandLineArgs().Skip(1))
    End Function

    Public Function Get_AppPath() As String
        ' Folder of the running assembly, so the setting file sits beside the program whatever the
        ' working directory is.
        Return Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    Public Function Get_AppPath2() As String
        Return Get_AppPath()
    End Function

    '設定ファイル (プログラムのフォルダの ORCAUketukeEdit.ini, 1行に「名前=値」)
    Public Function Get_SettingFile() As String
        Return Get_AppPath() & "\ORCAUketukeEdit.ini"
    End Function

    ''' <summary>
    ''' Returns the trimmed value of the first line starting exactly with the key and "=", compared
    ''' case-sensitively; a missing file or key gives "", which callers treat as unset.
    ''' </summary>
    Public Function Get_Setting(ByVal strKey As String) As String
        Dim strWFile As String = Get_SettingFile()
        If File.Exists(strWFile) = False Then Return ""
        For Each strWLine As String In File.ReadAllLines(strWFile)
            If strWLine.StartsWith(strKey & "=") Then Return strWLine.Substring(strKey.Length + 1).Trim
        Next
        Return ""
    End Function

    Public Function Save_Setting(ByVal strKey As String, ByVal strValue As String) As Integer
        Dim strWFile As String = Get_SettingFile()
        Dim lstWLines As New List(Of String)
        Try
            If File.Exists(strWFile) Then lstWLines.AddRange(File.ReadAllLines(strWFile))
            ' Drops every line for this key, duplicates included, and appends the new one at the
            ' end, so the file keeps one entry per key and the other lines keep their order.
            lstWLines.RemoveAll(Function(strWLine) strWLine.StartsWith(strKey & "="))
            lstWLines.Add(strKey & "=" & strValue)
            File.WriteAllLines(strWFile, lstWLines)
            Return 0
        Catch ex As Exception
            MessageBox.Show("設定を保存できません。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Callers test for a non-zero result and stop; the message has already been shown
            ' here.
            Return -1
        End Try
    End Function

    Public Function Get_Sys_ORCA2() As Integer
        ' Re-reads both values from the file on every call; an empty port falls back to 5432, and
        ' the result is always 0.
        strORCAIPAddress = Get_Setting("ORCAIPAddress")
        strORCAPort = Get_Setting("ORCAPort")
        If strORCAPort.Length = 0 Then strORCAPort = "5432"
        Return 0
    End Function

    Public Function Open_ORCA_DB() As Integer
        Try
            blnOpenORCADB = False
            ' Closes any earlier connection so a reconnect with new settings does not leave the
            ' old one open; any failure returns -1 with no message and leaves blnOpenORCADB False.
            If objORCAConn IsNot Nothing Then objORCAConn.Close()
            ' Built by joining the settings, e.g. port 15432 gives
            ' "...;Port=15432;Database=orca;Username=orca;Timeout=10".
            objORCAConn = New NpgsqlConnection("Host=" & strORCAIPAddress & ";Port=" & strORCAPort & ";Database=orca;Username=orca;Timeout=10")
            objORCAConn.Open()
            blnOpenORCADB = True
            Return 0
        Catch ex As Exception
            Return -1
        End Try
    End Function

    'intMode 1: 検索 (結果は NpgsqlDataRdr)、0: 更新 (変更した行数を返す)。値は @p1, @p2 … で渡す
    Public Function Execute_QueryNpgSQL(ByVal strSQL As String, ByVal intMode As Integer, ByVal ParamArray objParams() As Object) As Integer
        Dim intLoop As Integer
        Try
            ' A reader left open from the previous search would block the next command on the same
            ' connection.
            If NpgsqlDataRdr IsNot Nothing AndAlso NpgsqlDataRdr.IsClosed = False Then NpgsqlDataRdr.Close()
            NpgsqlDataRdr = Nothing
            Dim objCmd As New NpgsqlCommand(strSQL, objORCAConn)
            ' Values are named by position: the first extra argument binds to @p1, the second to
            ' @p2, and so on.
            For intLoop = 1 To objParams.Length
                objCmd.Parameters.AddWithValue("p" & intLoop, objParams(intLoop - 1))
            Next
            If intMode = 1 Then
                ' The reader stays open for the caller, which must read it and then close it.
                NpgsqlDataRdr = objCmd.ExecuteReader()
                Return 0
            End If
            ' Other modes return the changed row count; every failure shows the message and
            ' returns -1, after resetting the cursor so a wait cursor set by the caller does not
            ' stay.
            Return objCmd.ExecuteNonQuery()
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MessageBox.Show("ORCAのデータを読み書きできません。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return -1
        End Try
    End Function

    'tbl_syskanri の管理コードの一覧 (名称は kanritbl の先頭20文字)
    Private Function Get_Syskanri(ByVal strKanriCD As String, ByRef strCode() As String, ByRef strName() As String) As Integer
        Dim intCount As Integer = 0
        ' Resizing first means both arrays always exist with at least slot 0, even when the query
        ' fails and 0 is returned.
        ReDim strCode(0)
        ReDim strName(0)
        ' A failed query returns 0, the same result as an empty code list.
        If Execute_QueryNpgSQL("SELECT kbncd,kanritbl FROM tbl_syskanri WHERE kanricd=@p1 ORDER BY kbncd", 1, strKanriCD) <> 0 Then Return 0
        Do While NpgsqlDataRdr.Read()
            intCount = intCount + 1
            ' Grows both arrays by one slot per row, so row n lands at index n.
            ReDim Preserve strCode(intCount)
            ReDim Preserve strName(intCount)
            strCode(intCount) = NpgsqlDataRdr.Item("kbncd").ToString.Trim
            ' Only the first 20 characters of kanritbl are kept, then trimmed.
            strName(intCount) = Left(NpgsqlDataRdr.Item("kanritbl").ToString, 20).Trim
        Loop
        NpgsqlDataRdr.Close()
        Return intCount
    End Function

    Public Function ORCA_Get_Ka_Data() As Integer
        Return Get_Syskanri("1005", strORCAKaCode, strORCAKaName)
    End Function

    Public Function ORCA_Get_Doctor() As Integer
        Dim intLoop As Integer
        Dim intCount As Integer = Get_Syskanri("1010", strORCADoctorCode, strORCADoctorName)
        'tbl_uketuke.drcd は "1" & 医師コード
        For intLoop = 1 To intCount
            ' Drops the first character of each code, e.g. a kbncd of "10001" becomes "0001", the
            ' form shown in the doctor list.
            strORCADoctorCode(intLoop) = strORCADoctorCode(intLoop).Substring(1)
        Next
        Return intCount
    End Function

    Public Function ORCA_Get_Master_UketukeDatail() As Integer
        Return Get_Syskanri("1020", strORCAUketukeNaiyoCode, strORCAUketukeNaiyoName)
    End Function

    ''' <summary>
    ''' Linear search from index 1 to intCount against the trimmed code; stored codes are already
    ''' trimmed, and no match gives "".
    ''' </summary>
    Private Function Find_Name(ByVal strCode As String, ByVal intCount As Integer, ByVal strCodes() As String, ByVal strNames() As String) As String
        Dim intLoop As Integer
        For intLoop = 1 To intCount
            If strCodes(intLoop) = strCode.Trim Then Return strNames(intLoop)
        Next
        Return ""
    End Function

    Public Function ORCA_Get_KaName(ByVal strCode As String) As String
        Return Find_Name(strCode, intORCAKaCount, strORCAKaCode, strORCAKaName)
    End Function

    Public Function ORCA_Get_Doctor_Name(ByVal strCode As String) As String
        Return Find_Name(strCode, intORCADoctorCount, strORCADoctorCode, strORCADoctorName)
    End Function

    Public Function ORCA_Get_UketukeNaiyo_Name(ByVal strCode As String) As String
        Return Find_Name(strCode, intORCAUketukeNaiyoCount, strORCAUketukeNaiyoCode, strORCAUketukeNaiyoName)
    End Function

    '"20261215" → "2026/12/15"
    Public Function Convert_ORCADate(ByVal strDate As String) As String
        strDate = strDate.Trim
        ' Anything not exactly 8 characters after trimming comes back unchanged; the digits are
        ' not checked.
        If strDate.Length <> 8 Then Return strDate
        Return strDate.Substring(0, 4) & "/" & strDate.Substring(4, 2) & "/" & strDate.Substring(6, 2)
    End Function

    '"103015" → "10:30:15"
    Public Function Convert_Time_Uketuke(ByVal strTime As String) As String
        strTime = strTime.Trim
        ' Same rule with 6 characters: other lengths come back trimmed but unchanged.
        If strTime.Length <> 6 Then Return strTime
        Return strTime.Substring(0, 2) & ":" & strTime.Substring(2, 2) & ":" & strTime.Substring(4, 2)
    End Function

    '"103000" または "1030" → "10:30"、"0" や空 (未会計) → ""
    Public Function Convert_Time_Kaikei(ByVal strTime As String) As String
        strTime = strTime.Trim
        ' Fewer than 4 characters means no accounting time; longer input keeps only hours and
        ' minutes, so "103015" gives "10:30".
        If strTime.Length < 4 Then Return ""
        Return strTime.Substring(0, 2) & ":" & strTime.Substring(2, 2)
    End Function

    '"19800101" → "S55.01.01" (明治～令和)
    Public Function Convert_ORCADate_Wareki2(ByVal strDate As String) As String
        Dim datW As Date
        Dim intLoop As Integer
        ' Eras run newest first, so the first start date on or before the date picks the era;
        ' "19800101" is before the first two starts but after the third, giving S and 1980 - 1926
        ' + 1 = 55.
        Dim strEra() As String = {"R", "H", "S", "T", "M"}
        Dim datStart() As Date = {#5/1/2019#, #1/8/1989#, #12/25/1926#, #7/30/1912#, #9/8/1868#}

        ' Unparsable input, such as month 13 or an empty string, gives "".
        If Date.TryParseExact(strDate.Trim, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, datW) = False Then Return ""
        For intLoop = 0 To 4
            If datW >= datStart(intLoop) Then
                ' The era year is padded to two digits, so the first year of an era prints as 01.
                Return strEra(intLoop) & (datW.Year - datStart(intLoop).Year + 1).ToString("00") & datW.ToString(".MM.dd")
            End If
        Next
        ' Dates before the earliest start fall through every check and give "".
        Return ""
    End Function
End Module
