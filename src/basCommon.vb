Module basCommon
    ''' <summary>Command line after the program's path ("Debug55" removed by frmMain_Load).</summary>
    Public strStartUpCommand As String = ""

#Region "iniファイル"
    ''' <summary>
    ''' Reads key from [section] of the ini file into lpReturnedString, or lpDefault when absent.
    ''' Returns the number of characters copied, as kernel32's function does.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, _
            ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim strValue As String = lpDefault
        If System.IO.File.Exists(lpFileName) Then
            Dim strLines As String() = System.IO.File.ReadAllLines(lpFileName, System.Text.Encoding.Default)
            Dim intSectionEnd As Integer
            Dim intKey As Integer = Find_IniKey(strLines, lpAppName, lpKeyName, intSectionEnd)
            If intKey >= 0 Then strValue = strLines(intKey).Substring(strLines(intKey).IndexOf("=") + 1).Trim
        End If
        If strValue.Length > nSize - 1 Then strValue = strValue.Substring(0, nSize - 1)
        lpReturnedString.Length = 0
        lpReturnedString.Append(strValue)
        Return strValue.Length
    End Function

    ''' <summary>
    ''' Writes key=value into [section] of the ini file, creating the file and the section when
    ''' absent. Returns 1 when written and 0 when it fails.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, _
            ByVal lpFileName As String) As Integer
        Dim lstLines As New List(Of String)
        Try
            If System.IO.File.Exists(lpFileName) Then
                lstLines.AddRange(System.IO.File.ReadAllLines(lpFileName, System.Text.Encoding.Default))
            End If
            Dim intSectionEnd As Integer
            Dim intKey As Integer = Find_IniKey(lstLines, lpAppName, lpKeyName, intSectionEnd)
            If intKey >= 0 Then
                lstLines(intKey) = lpKeyName & "=" & lpString
            ElseIf intSectionEnd >= 0 Then
                lstLines.Insert(intSectionEnd, lpKeyName & "=" & lpString)
            Else
                lstLines.Add("[" & lpAppName & "]")
                lstLines.Add(lpKeyName & "=" & lpString)
            End If
            System.IO.File.WriteAllLines(lpFileName, lstLines.ToArray, System.Text.Encoding.Default)
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' The line of key in [section] of the ini lines, or -1. intSectionEnd is the line after the
    ''' section's last non-blank line before the key, or -1 when there is no such section.
    ''' </summary>
    Private Function Find_IniKey(ByVal strLines As IList(Of String), ByVal strSectionName As String, ByVal strKey As String, ByRef intSectionEnd As Integer) As Integer
        Dim strSection As String = ""
        intSectionEnd = -1
        For intI As Integer = 0 To strLines.Count - 1
            Dim strW As String = strLines(intI).Trim
            If strW.StartsWith("[") AndAlso strW.EndsWith("]") Then
                strSection = strW.Substring(1, strW.Length - 2).Trim
            ElseIf String.Compare(strSection, strSectionName, True) = 0 AndAlso strW.IndexOf("=") > 0 _
                    AndAlso String.Compare(strW.Substring(0, strW.IndexOf("=")).Trim, strKey, True) = 0 Then
                Return intI
            End If
            If String.Compare(strSection, strSectionName, True) = 0 AndAlso strW.Length > 0 Then intSectionEnd = intI + 1
        Next
        Return -1
    End Function
#End Region

    ''' <summary>The ini file beside the program, which Get_Sys reads.</summary>
    Public Function Get_SysIniPath() As String
        Return Get_AppPath() & "\" & Get_AppExeName2() & ".ini"
    End Function

    ''' <summary>The program's folder, without a trailing separator.</summary>
    Public Function Get_AppPath() As String
        Return System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    ''' <summary>The program's file name without ".exe".</summary>
    Public Function Get_AppExeName2() As String
        Return System.IO.Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    ''' <summary>The command line after the program's path, as one string; "" when there is none.</summary>
    Public Function Get_CommandLine() As String
        Dim strArgs As String() = Environment.GetCommandLineArgs()
        If strArgs.Length <= 1 Then Return ""
        Return String.Join(" ", strArgs, 1, strArgs.Length - 1)
    End Function

#Region "日付"
    ''' <summary>The last day of the month of "yyyy/MM/dd", in the same form.</summary>
    Public Function Get_GetumatuDay(ByVal strDay As String) As String
        Dim dtW As Date = Date.ParseExact(strDay, "yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
        Return New Date(dtW.Year, dtW.Month, Date.DaysInMonth(dtW.Year, dtW.Month)).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
    End Function

    Private ReadOnly dtEraStart As Date() = {New Date(1868, 1, 25), New Date(1912, 7, 30), New Date(1926, 12, 25), New Date(1989, 1, 8), New Date(2019, 5, 1)}
    Private ReadOnly strEraName As String() = {"明治", "大正", "昭和", "平成", "令和"}
    Private ReadOnly strEraLetter As String() = {"M", "T", "S", "H", "R"}

    ''' <summary>
    ''' The date in the Japanese era: intType 1 gives "令和8年12月15日", any other "R08.12.15".
    ''' A date before 明治 gives "".
    ''' </summary>
    Public Function Convert_Date_Wareki(ByVal dtDay As Date, ByVal intType As Integer) As String
        For intI As Integer = dtEraStart.Length - 1 To 0 Step -1
            If dtDay.Date >= dtEraStart(intI) Then
                Dim intYear As Integer = dtDay.Year - dtEraStart(intI).Year + 1
                If intType = 1 Then
                    Return strEraName(intI) & intYear.ToString & "年" & dtDay.Month.ToString & "月" & dtDay.Day.ToString & "日"
                End If
                Return strEraLetter(intI) & intYear.ToString("00") & "." & dtDay.ToString("MM.dd")
            End If
        Next
        Return ""
    End Function

    ''' <summary>ORCA's "yyyymmdd" as "R08.12.15"; a blank or malformed value gives "".</summary>
    Public Function Convert_ORCADate_Wareki2(ByVal strDay As String) As String
        Dim dtW As Date
        If Date.TryParseExact(strDay, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtW) Then
            Return Convert_Date_Wareki(dtW, 2)
        End If
        Return ""
    End Function
#End Region

#Region "ファイル出力"
    ''' <summary>Asks for a file to save; the chosen path, or "" when cancelled.</summary>
    Public Function Save_FileName(ByVal strDefaultName As String, ByVal strFolder As String, ByVal strFilter As String, ByVal strTitle As String) As String
        Using dlgSave As New SaveFileDialog
            dlgSave.FileName = strDefaultName
            dlgSave.InitialDirectory = strFolder
            dlgSave.Filter = strFilter
            dlgSave.Title = strTitle
            If dlgSave.ShowDialog() = DialogResult.OK Then Return dlgSave.FileName
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' Writes the grid as shown to a Shift_JIS CSV file: a header line, then a line a row, quoted
    ''' where a value holds a comma or a quote. Returns 0 when written and -1 when it fails.
    ''' </summary>
    Public Function DGV2CSV(ByVal dgv As DataGridView, ByVal strFile As String) As Integer
        Try
            Using sw As New System.IO.StreamWriter(strFile, False, System.Text.Encoding.GetEncoding("shift_jis"))
                Dim strCells As New List(Of String)
                For Each col As DataGridViewColumn In dgv.Columns
                    strCells.Add(CSV_Field(col.HeaderText))
                Next
                sw.WriteLine(String.Join(",", strCells.ToArray))
                For Each row As DataGridViewRow In dgv.Rows
                    strCells.Clear()
                    For Each cell As DataGridViewCell In row.Cells
                        strCells.Add(CSV_Field(If(cell.FormattedValue Is Nothing, "", cell.FormattedValue.ToString)))
                    Next
                    sw.WriteLine(String.Join(",", strCells.ToArray))
                Next
            End Using
            Return 0
        Catch ex As Exception
            Return -1
        End Try
    End Function

    Private Function CSV_Field(ByVal strValue As String) As String
        If strValue.IndexOf(",") >= 0 OrElse strValue.IndexOf("""") >= 0 Then
            Return """" & strValue.Replace("""", """""") & """"
        End If
        Return strValue
    End Function
#End Region
End Module
