' Stand-in for the author's shared helper library OFB_Base, which can't be had: a small working
' replacement that holds only the members DelIndiFam calls, written from its callers.
' GetLizenz is the licence check's stand-in: it always refuses.
Imports System.IO
Imports System.Text

Public Class OFB_Base

    ''' <summary>The program's command-line arguments, without the program's own path.</summary>
    Public Function GetCommandLineArgs() As String()
        Return Environment.GetCommandLineArgs().Skip(1).ToArray()
    End Function

    ''' <summary>The author's development folders: a user's machine has none.</summary>
    Public Sub GetProjectDirs(ByRef ProjectAppDir As String, ByRef ProjectLngDir As String)
        ProjectAppDir = ""
        ProjectLngDir = ""
    End Sub

    ''' <summary>
    ''' The settings folder is sUsrDir, created when missing; where it can't be created, sAppDir.
    ''' The first cTyp*.lng file there names the language, else sGedLng(0) stays as passed.
    ''' </summary>
    Public Sub DefineDirs_Lng(sAppDir As String, sUsrDir As String, ProjectAppDir As String, ProjectLngDir As String,
                              ByRef sIniDir As String, ByRef sLngDir As String, ByRef boIniUsrDir As Boolean,
                              ByRef sGedLng() As String, cTyp As Char)
        Try
            Directory.CreateDirectory(sUsrDir)
            sIniDir = sUsrDir
            boIniUsrDir = True
        Catch ex As Exception
            sIniDir = sAppDir
            boIniUsrDir = False
        End Try
        sLngDir = sIniDir
        Dim sLng() As String = Directory.GetFiles(sLngDir, cTyp & "*.lng")
        Array.Sort(sLng)
        If sLng.Length > 0 Then sGedLng(0) = Path.GetFileName(sLng(0))
    End Sub

    ''' <summary>
    ''' Licence check stand-in: it always refuses. 1 = no licence, 2 = the date xDat (yyMMdd) has passed.
    ''' </summary>
    Public Function GetLizenz(ByRef sVersion As String, xDat As String, boTestLic As Boolean, sDirs() As String) As Int32
        Dim dExp As Date
        If Date.TryParseExact(xDat, "yyMMdd", Nothing, Globalization.DateTimeStyles.None, dExp) AndAlso dExp < Date.Today Then Return 2
        Return 1
    End Function

    ''' <summary>
    ''' First line of BaseSetting.ini in sIniDir, else in sAppDir: ged editor ¤ log editor ¤ base folder.
    ''' </summary>
    Public Sub GetBaseSetting(sIniDir As String, sAppDir As String, ByRef sGedTxtEdit As String, ByRef sLogTxtEdit As String,
                              ByRef sBaseDir As String, iMode As Integer)
        Dim sArr() As String = (Get1LineIniFile(Path.Combine(sIniDir, "BaseSetting.ini"), Path.Combine(sAppDir, "BaseSetting.ini"), False) & "¤¤").Split("¤"c)
        sGedTxtEdit = If(sArr(0) = "", "notepad.exe", sArr(0))
        sLogTxtEdit = If(sArr(1) = "", "notepad.exe", sArr(1))
        If sArr(2) <> "" Then sBaseDir = sArr(2)
    End Sub

    ''' <summary>The first line of sIniFile, else of the preset sPresetIniFile, else "".</summary>
    Public Function Get1LineIniFile(sIniFile As String, sPresetIniFile As String, boX As Boolean) As String
        For Each sFile As String In {sIniFile, sPresetIniFile}
            If File.Exists(sFile) Then
                Using oFiR As New StreamReader(sFile, Encoding.Default)
                    Return If(oFiR.ReadLine(), "")
                End Using
            End If
        Next
        Return ""
    End Function

    ''' <summary>sTxt with %1 to %4 replaced by the four values.</summary>
    Public Function InsDat(sTxt As String, s1 As String, s2 As String, s3 As String, s4 As String) As String
        Return sTxt.Replace("%1", s1).Replace("%2", s2).Replace("%3", s3).Replace("%4", s4)
    End Function

    ''' <summary>Starts sEditor with the quoted path of sFile; a failure is shown in a message box.</summary>
    Public Sub EditFile(sFile As String, sEditor As String, sCaption As String, sErrTxt As String)
        Try
            If Not File.Exists(sFile) Then Throw New FileNotFoundException(sFile)
            Process.Start(New ProcessStartInfo(sEditor, Chr(34) & sFile & Chr(34)) With {.UseShellExecute = False})
        Catch ex As Exception
            MessageBox.Show(InsDat(sErrTxt, "EditFile", sFile, "", "") & vbCrLf & ex.Message, sCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>True when sFile is not UTF-8: no UTF-8 BOM and its bytes are not valid UTF-8.</summary>
    Public Function CheckAndConvert2Utf8(sFile As String, boConvert As Boolean) As Boolean
        Dim bytes() As Byte = File.ReadAllBytes(sFile)
        If bytes.Length >= 3 AndAlso bytes(0) = &HEF AndAlso bytes(1) = &HBB AndAlso bytes(2) = &HBF Then Return False
        Try
            Call New UTF8Encoding(False, True).GetString(bytes)
            Return False
        Catch ex As DecoderFallbackException
            Return True
        End Try
    End Function

    Public Function GetLinesOfFile(sFile As String) As Int32
        Return File.ReadLines(sFile).Count()
    End Function

    ''' <summary>UTF-8, else Windows code page 1252, the ANSI of the files' home.</summary>
    Private Function FileEncoding(boUtf8 As Boolean) As Encoding
        Return If(boUtf8, Encoding.UTF8, Encoding.GetEncoding(1252))
    End Function

    Public Function FileOpen4Read(sFile As String, boUtf8 As Boolean) As StreamReader
        Return New StreamReader(sFile, FileEncoding(boUtf8))
    End Function

    ''' <summary>A new file, with the line ends of the files' home.</summary>
    Public Function FileOpen4Write(sFile As String, boUtf8 As Boolean) As StreamWriter
        Return New StreamWriter(sFile, False, FileEncoding(boUtf8)) With {.NewLine = vbCrLf}
    End Function

    ''' <summary>"2 DATE 12 MAR 1850" gives sTag "2 DATE" and sMrk "12 MAR 1850".</summary>
    Public Sub SplitTagMerkmal(ByRef sTag As String, ByRef sMrk As String, sLine As String, boX As Boolean)
        Dim idx As Integer = sLine.IndexOf(" "c, sLine.IndexOf(" "c) + 1)
        If idx < 0 Then
            sTag = sLine.TrimEnd()
            sMrk = ""
        Else
            sTag = sLine.Substring(0, idx)
            sMrk = sLine.Substring(idx + 1)
        End If
    End Sub

    ''' <summary>The first @...@ reference in the line, with its @ signs; "" where there is none.</summary>
    Public Function GetIdNo(sLine As String) As String
        Dim i0 As Integer = sLine.IndexOf("@"c)
        Dim i1 As Integer = If(i0 < 0, -1, sLine.IndexOf("@"c, i0 + 1))
        Return If(i1 < 0, "", sLine.Substring(i0, i1 - i0 + 1))
    End Function

    Private ReadOnly sMonths() As String = {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"}
    Private ReadOnly sQual() As String = {"ABT", "CAL", "EST", "BEF", "AFT", "INT", "BET", "FROM"}

    ''' <summary>
    ''' A GEDCOM DATE value in the sortable form YYYY.MM.DD (sSep between), 00 for an unknown month or
    ''' day. Of a range, boFirst takes the first date, else the last. A value read in another form
    ''' (12.03.1850) sets boSort False, and so does one that can't be read, which gives "".
    ''' lvl: 3 day, 2 month, 1 year, 0 nothing read.
    ''' </summary>
    Public Function Build1DatePre(sDate As String, ByRef boSort As Boolean, ByRef lvl As Byte, boFirst As Boolean, sSep As String) As String
        ' a date phrase in brackets and calendar escapes (@#DJULIAN@) are passed over
        If sDate.IndexOf("("c) > -1 Then sDate = sDate.Substring(0, sDate.IndexOf("("c))
        Dim sWrd() As String = sDate.ToUpper().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim iAnd As Integer = Array.FindIndex(sWrd, Function(w) w = "AND" OrElse w = "TO")
        If iAnd > -1 Then sWrd = If(boFirst, sWrd.Take(iAnd), sWrd.Skip(iAnd + 1)).ToArray()
        sWrd = sWrd.Where(Function(w) Array.IndexOf(sQual, w) < 0 AndAlso Not w.StartsWith("@#")).ToArray()
        Dim iY As Integer = 0, iM As Integer = 0, iD As Integer = 0, iPrt() As Integer = {}
        lvl = 0
        If Array.Exists(sWrd, Function(w) w = "B.C." OrElse w = "BC") Then
            ' a B.C. date has no sortable form
        ElseIf sWrd.Length >= 1 AndAlso sWrd.Length <= 3 AndAlso Integer.TryParse(sWrd(sWrd.Length - 1), iY) Then
            ' [day] [month] year, the GEDCOM form
            If sWrd.Length >= 2 Then iM = Array.IndexOf(sMonths, sWrd(sWrd.Length - 2)) + 1
            If sWrd.Length = 3 AndAlso Not Integer.TryParse(sWrd(0), iD) Then iD = 0
            If iY > 0 AndAlso (sWrd.Length = 1 OrElse iM > 0) AndAlso (sWrd.Length < 3 OrElse (iD >= 1 AndAlso iD <= 31)) Then lvl = CByte(sWrd.Length)
        ElseIf sWrd.Length = 1 AndAlso TryParseNumbers(sWrd(0), iPrt) Then
            ' another form: [[D.]M.]YYYY, also with / or -
            iY = iPrt(iPrt.Length - 1)
            If iPrt.Length >= 2 Then iM = iPrt(iPrt.Length - 2)
            If iPrt.Length = 3 Then iD = iPrt(0)
            If iY > 0 AndAlso iM <= 12 AndAlso iD <= 31 Then
                lvl = CByte(If(iD > 0, 3, If(iM > 0, 2, 1)))
                boSort = False
            End If
        End If
        If lvl = 0 Then
            boSort = False
            Return ""
        End If
        Return iY.ToString("0000") & sSep & iM.ToString("00") & sSep & iD.ToString("00")
    End Function

    Private Function TryParseNumbers(sWrd As String, ByRef iPrt() As Integer) As Boolean
        Dim sPrt() As String = sWrd.Split("."c, "/"c, "-"c)
        If sPrt.Length > 3 OrElse Not Array.TrueForAll(sPrt, Function(s) Integer.TryParse(s, Nothing)) Then Return False
        iPrt = sPrt.Select(Function(s) CInt(s)).ToArray()
        Return True
    End Function

    Public Function ConvAL2SA(aList As ArrayList) As String()
        Return aList.Cast(Of Object).Select(Function(o) o.ToString()).ToArray()
    End Function

    Public Function ConvSA2AL(sArr() As String) As ArrayList
        Return New ArrayList(sArr)
    End Function

    ''' <summary>Adds "1 NOTE sInfo1" and "2 CONT sInfo2" at the end of the header, the first iCnt lines.</summary>
    Public Sub HeaderAddInfoS(ByRef sArr() As String, iCnt As Integer, sInfo1 As String, sInfo2 As String)
        Dim aLines As New List(Of String)(sArr)
        aLines.InsertRange(iCnt, {"1 NOTE " & sInfo1, "2 CONT " & sInfo2})
        sArr = aLines.ToArray()
    End Sub

End Class
