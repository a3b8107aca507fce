' Deletes the INDI and FAM records of a GEDCOM file whose dates fall outside ranges the user
' gives, or whose dates carry B.C., and writes the rest to a "_dif.ged" copy with a report in a
' "_dif.log" file. On load the form sets its folders, its language texts and the saved settings,
' which come from one "¤"-separated ini line. The date fields are checked by their background
' colour, and IsReady4Start reads that colour. A run goes CmdStart_Click → InitReadGed →
' ReadGedData1 (a counting pass, then a pass filling the parallel tables sDaI/sDaF and collecting
' deleted ids in aIdDel) → optional PrepEliPart and Check4DeletedHWC → ReadWriteGedData →
' ListRecs. The reading passes share aBuff, sFrst, cRtyp, xRef and the row counters, and they rely
' on the records coming in the same order every time.
Imports System.IO

Public Class DelIndiFam
    ''' <summary>
    ''' One shared instance through which the form makes every helper call it uses, from folder and
    ''' ini handling to file opening and tag splitting.
    ''' </summary>
    Public Shared Base As New OFB_Base.OFB_Base
    Private Const TestLic As Boolean = True
    Private Const xDat As String = "999999"
    Private Const PgmVers As String = "2.0.1"
    ''' <summary>
    ''' Starts as the full path of the executable. The load handler cuts it back to its folder, and
    ''' a folder given on the command line can replace it.
    ''' </summary>
    Private sAppDir As String = Application.ExecutablePath
    Private sUsrDir As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
    Private ProjectLngDir As String = ""
    Private ProjectAppDir As String = ""
    Private sBaseDir As String = "C:\"
    Private ReadOnly sPgmName As String = "DelIndiFam"
    Private sIniDir As String = "", sIniFile As String, boIniUsrDir As Boolean
    Private sLngDir As String
    ''' <summary>
    ''' Language file names. After Base.DefineDirs_Lng the first entry decides the interface
    ''' language: German texts when it contains "-de.", English otherwise.
    ''' </summary>
    Private sGedLng() As String = {"ged-de.lng"}
    Private sGedTxtEdit As String      ' Editor for editing ged file
    Private sLogTxtEdit As String      ' Editor for editing log file
    ''' <summary>
    ''' Input GEDCOM path, result path and log path. GedFileInit derives the last two from the
    ''' first.
    ''' </summary>
    Private sGedFiNaO As String, sGedFiNaN As String, sFiLog As String
    Private ReadOnly sIniFiNa As String = "\" & sPgmName & ".ini"
    Private boGedUtf8 As Boolean
    Private iCntGedO As Int32, iCntGedN As Int32, iCntGedT As Int32    ' Counter records of old + new ged file/ iCntGedT total old ged records
    Private Const iStep As Integer = 100
    Private iBuff As Int32                   ' Anzahl aBuff
    Private iB As Int32                      ' Read-Lines Pointer
    Private sFrst As String, xRef As String
    Private cRtyp As Char            ' RecType
    Private boGedOk As Boolean
    Private sTxt As String
    ''' <summary>
    ''' Marks "no usable date" in the YYYY.MM.DD columns. The range tests, the DEAT/BIRT test and
    ''' the no-date lists all look for this exact value.
    ''' </summary>
    Private ReadOnly sDat0 As String = "0000.00.00"
    Private sBirt As String, sChr As String, sDeat As String, sBuri As String, sMarr As String, sName As String
    ''' <summary>
    ''' boDate(k) tells whether range k is tested: 0 BIRT, 1 DEAT, 2 MARR. In BC mode all three are
    ''' on. sDate(k,0) is the low bound and sDate(k,1) the high bound of that range, copied from the
    ''' text boxes by InitReadGed.
    ''' </summary>
    Private boDate(2) As Boolean
    Private sDate(2, 1) As String
    ''' <summary>
    ''' Lines of the record being collected, with its level-0 line at index 0. Empty lines are
    ''' skipped before they get here, so Chars(0) finds a character on every entry.
    ''' </summary>
    Private aBuff As New ArrayList
    ''' <summary>
    ''' Upper bounds of the first dimension of sDaI and sDaF, so 10 and 7 data columns.
    ''' </summary>
    Private ReadOnly bsDaI As Integer = 9, bsDaF As Integer = 6
    Private sDaI(bsDaI, 0) As String ' Daten zu Individuen: 0=Id,1=BIRT,2=DEAT,3=BURI,4=CHR ,5=Name, 6=FAMC, 7=FAMS, 8=Form Part, 9=DATE HIST
    Private sDaF(bsDaF, 0) As String ' Daten zu der Familie: 0=Id,1=MARR,2=Partner, 3=Children, 4=HUSB, 5=WIFE, 6=DATE HIST
    ''' <summary>
    ''' Row 1 holds the number of HUSB, WIFE and CHIL references of each family. Check4DeletedHWC
    ''' lowers it for each deleted member.
    ''' </summary>
    Private iDaF(1, 0) As Integer     ' Anzahl_Ref F + CHIL
    ''' <summary>
    ''' Deletion flags, one per INDI or FAM row, in file order like sDaI and sDaF.
    ''' </summary>
    Private boDaIDel(0) As Boolean, boDaFDel(0) As Boolean
    ''' <summary>
    ''' Records skipped while writing, and records written by PrepIndiOut/PrepFamOut.
    ''' </summary>
    Private iDelI As Int32, iDelF As Int32
    Private iNewI As Int32, iNewF As Int32
    ''' <summary>
    ''' Record counts from ReadGedBase. They fix the table sizes and bound every later loop over the
    ''' rows.
    ''' </summary>
    Private iAnzI As Int32, iAnzF As Int32
    ''' <summary>
    ''' Row cursors. EndRec advances them in the first pass and ReadWriteGedData in the second, so
    ''' that both point at the same record.
    ''' </summary>
    Private iRecI As Int32, iRecF As Int32
    Private aIndiId As New ArrayList, aFamId As New ArrayList               ' AL: Ids der Personen/ Familien: Parallel zu sDaI(). Hier sind auch die leeren Dummy-Record Ids enthalten.
    ''' <summary>
    ''' Ids of all deleted INDI and FAM records. The list must be sorted before any BinarySearch;
    ''' CmdStart_Click and Check4DeletedHWC do that.
    ''' </summary>
    Private aIdDel As New ArrayList
    ''' <summary>
    ''' Families dropped because fewer than two members remain. The list is kept sorted for the
    ''' BinarySearch in ListRecs.
    ''' </summary>
    Private aDelFam2 As New ArrayList
    ''' <summary>
    ''' Ready-made log lines for ListRecs, one per person and family for which PrepEliPart noted a
    ''' deleted partner.
    ''' </summary>
    Private aDelPart As New ArrayList
    ''' <summary>
    ''' Copies of form options frozen by InitReadGed for one run.
    ''' </summary>
    Private boAddEliPart As Boolean, boDelD_B As Boolean, boBereich As Boolean
    Private iLogD As Int32            ' Counter DATEn
    ' --- File handling
    Private oFiR As StreamReader
    Private oFiW As StreamWriter
    Private oFiLog As StreamWriter
    ''' <summary>
    ''' Message texts indexed 0 to 45. GetLngData fills them in the chosen language, and the rest of
    ''' the form reads them by index.
    ''' </summary>
    Private lMs(45) As String

    ''' <summary>
    ''' Order matters here. The language texts must be set before the license check and the status
    ''' line use lMs, and InitFormData must run before TransIniData so that missing settings keep
    ''' their defaults.
    ''' </summary>
    Private Sub FrmDel_Indi_Fam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sDir As String = "", sDirTmp As String = "", sVersion As String = ""
        Base.GetProjectDirs(ProjectAppDir, ProjectLngDir)
        sAppDir = sAppDir.Substring(0, sAppDir.LastIndexOf(Path.DirectorySeparatorChar))
        ' - for preset ini and lng in the download zip file -
        Dim sCmdArg() As String = Base.GetCommandLineArgs
        For ii As Integer = 0 To sCmdArg.Length - 1
            If sCmdArg(ii).EndsWith("\" & Chr(34)) Then   ' ends with  \"
                sDir = sCmdArg(ii).Trim(Chr(32)).Trim(Chr(34)).Trim("\"c)
            Else
                sDirTmp &= sCmdArg(ii)
            End If
        Next
        If Directory.Exists(sDir) Then sAppDir = sDir
        ' - Get base Directories
        sUsrDir &= IIf(File.Exists(sAppDir & "\OFB.exe"), "\OFB", "\GedcomSerPro")
        ' - for preset ini and lng in the download zip file -
        Base.DefineDirs_Lng(sAppDir, sUsrDir, ProjectAppDir, ProjectLngDir, sIniDir, sLngDir, boIniUsrDir, sGedLng, "g"c)
        ' The ini file sits in the folder chosen by Base.DefineDirs_Lng. WriteIniFile rewrites it
        ' when the form is closed.
        sIniFile = sIniDir & sIniFiNa
        cmdGedLade.Focus()
        GetLngData(sGedLng(0).IndexOf("-de.") > -1)
        '---------------------- License ----------------------
        Dim LicRet As Int32 = Base.GetLizenz(sVersion, xDat, TestLic, {sIniDir, sAppDir})
        Select Case LicRet
            Case 0
                Text = Text & "  -  " & IIf(sVersion = "", lMs(35), sVersion)
            Case 1
                MessageBox.Show(lMs(3), lMs(4), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End
            Case Else 'case 2
                MessageBox.Show(lMs(5), lMs(4), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
        End Select
        '---------------------- Check Base Dirs ----------------------
        Base.GetBaseSetting(sIniDir, sAppDir, sGedTxtEdit, sLogTxtEdit, sBaseDir, 0)
        lblVersion.Text = "Version: " & PgmVers
        ' ========== preset base

        sGedFiNaO = ""
        sGedFiNaN = ""
        sFiLog = ""
        InitFormData()
        ' Reads one settings line through Base.Get1LineIniFile and spreads it over the controls.
        ' An empty result leaves the defaults.
        TransIniData(Base.Get1LineIniFile(sIniFile, sAppDir & sIniFiNa, False))
        ' A saved input path counts only if the file still exists and has a .ged extension.
        ' Otherwise Start stays disabled until a file is chosen.
        If File.Exists(sGedFiNaO) AndAlso sGedFiNaO.ToLower.EndsWith(".ged") Then
            txtGedDatei.Text = sGedFiNaO
            GedFileInit()
        Else
            cmdStart.Enabled = False
        End If
        If cmdStart.Enabled Then
            WriteTss("")
        Else
            WriteTss(lMs(0))
        End If
    End Sub

    ''' <summary>
    ''' Ini fields, split at "¤": 0 is the header text with the version; 1 the input path; 2 to 7
    ''' the low/high bounds for BIRT, DEAT and MARR; 8 three flags for the range boxes; 9 seven
    ''' characters for the list and partner options and the combo indexes; 10 the mode, where 1
    ''' means date range.
    ''' </summary>
    Private Sub TransIniData(ByVal sTxt As String)
        If sTxt.Length = 0 Then
            InitFormData()
            Exit Sub
        End If
        ' The extra separators turn trailing fields that a short line lacks into empty strings. A
        ' line ending after field 9 gets "" in field 10, which PadRight below makes "1", the range
        ' mode.
        Dim sArr() As String = (sTxt & "¤¤¤¤¤¤¤¤¤").Split("¤"c)
        txtGedDatei.Text = fileLade.FileName
        sGedFiNaO = sArr(1)
        GedFileInit()
        txtDateBl.Text = sArr(2)
        txtDateBh.Text = sArr(3)
        txtDateDl.Text = sArr(4)
        txtDateDh.Text = sArr(5)
        txtDateMl.Text = sArr(6)
        txtDateMh.Text = sArr(7)
        ' A stored "1" becomes "100", so only the BIRT box is checked.
        sArr(8) = sArr(8).PadRight(3, "0"c)
        chkBirt.Checked = sArr(8).Chars(0) = "1"
        chkDeat.Checked = sArr(8).Chars(1) = "1"
        chkMarr.Checked = sArr(8).Chars(2) = "1"
        ' Characters 4 and 5 are single digits used as combo indexes. Example: "1101100" lists
        ' deleted and undated records, adds partner notes with name form 1 and date form 0, and
        ' leaves the family and DEAT/BIRT options off.
        sArr(9) = sArr(9).PadRight(7, "0"c)
        chkListDelRec.Checked = sArr(9).Chars(0) = "1"
        chkListNoDateRec.Checked = sArr(9).Chars(1) = "1"
        chkDelFam2.Checked = sArr(9).Chars(2) = "1"
        chkAddEliPart.Checked = sArr(9).Chars(3) = "1"
        cmbNameEliPart.SelectedIndex = CInt(sArr(9).Chars(4).ToString)
        cmbDateEliPart.SelectedIndex = CInt(sArr(9).Chars(5).ToString)
        chkDelD_B.Checked = sArr(9).Chars(6) = "1"
        sArr(10) = sArr(10).PadRight(1, "1"c)
        rdbBereich.Checked = sArr(10).Chars(0) = "1"
        rdbDelBC.Checked = Not rdbBereich.Checked
    End Sub

    ''' <summary>
    ''' Callers set sGedFiNaO first; this method derives the result and log paths from it and
    ''' enables Start.
    ''' </summary>
    Private Sub GedFileInit()
        ' Both result names keep the input's folder and lower-case its file name. "C:\Data\Tree.GED"
        ' gives "C:\Data\tree_dif.ged" and "C:\Data\tree_dif.log".
        Dim iFiNa As Integer = sGedFiNaO.Length - Path.GetFileName(sGedFiNaO).Length
        sGedFiNaN = sGedFiNaO.Substring(0, iFiNa) & sGedFiNaO.Substring(iFiNa).ToLower.Replace(".ged", "_dif.ged")
        sFiLog = sGedFiNaO.Substring(0, iFiNa) & sGedFiNaO.Substring(iFiNa).ToLower.Replace(".ged", "_dif.log")
        lblGedFileNew.Text = sGedFiNaN
        cmdStart.Enabled = True
    End Sub


    ''' <summary>
    ''' Clears the paths and date bounds, unchecks the options and selects range mode. The pink file
    ''' box keeps IsReady4Start false until a valid file is chosen.
    ''' </summary>
    Private Sub InitFormData()
        txtGedDatei.Text = ""
        txtGedDatei.BackColor = Color.Pink
        lblGedFileNew.Text = ""
        txtDateBl.Text = ""
        txtDateBh.Text = ""
        txtDateDl.Text = ""
        txtDateDh.Text = ""
        txtDateMl.Text = ""
        txtDateMh.Text = ""
        chkBirt.Checked = False
        chkDeat.Checked = False
        chkMarr.Checked = False
        chkDelFam2.Checked = False
        chkDelD_B.Checked = False
        chkAddEliPart.Checked = False
        cmbNameEliPart.SelectedIndex = 0
        cmbDateEliPart.SelectedIndex = 0
        rdbBereich.Checked = True
    End Sub

    ''' <summary>
    ''' Writes the settings as one line in the layout TransIniData reads. If the file cannot be
    ''' opened, the error is shown and nothing is saved.
    ''' </summary>
    Private Sub WriteIniFile()
        Dim oFiIni As StreamWriter
        Try
            oFiIni = New StreamWriter(sIniFile, False, System.Text.Encoding.Default)
        Catch ex As Exception
            MessageBox.Show(Base.InsDat(lMs(6), "WriteIniFile", "New Streamwriter", "", "") &
                  vbCrLf & ex.Message & vbCrLf & lMs(7), lMs(8), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' The header text and version go into field 0, so the input path lands in field 1.
        oFiIni.WriteLine(lMs(2) & PgmVers & "¤" & sGedFiNaO & "¤" &
                         txtDateBl.Text & "¤" & txtDateBh.Text & "¤" & txtDateDl.Text & "¤" & txtDateDh.Text & "¤" &
                         txtDateMl.Text & "¤" & txtDateMh.Text & "¤" & IIf(chkBirt.Checked, "1", "0") & IIf(chkDeat.Checked, "1", "0") & IIf(chkMarr.Checked, "1", "0") & "¤" &
                         IIf(chkListDelRec.Checked, "1", "0") & IIf(chkListNoDateRec.Checked, "1", "0") & IIf(chkDelFam2.Checked, "1", "0") & IIf(chkAddEliPart.Checked, "1", "0") & cmbNameEliPart.SelectedIndex & cmbDateEliPart.SelectedIndex & IIf(chkDelD_B.Checked, "1", "0") & "¤" &
                         IIf(rdbBereich.Checked, "1", "0"))
        oFiIni.Close()
    End Sub


    ''' <summary>
    ''' Settings are saved first, because End stops the process at once.
    ''' </summary>
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        WriteIniFile()
        Me.Close()
        End
    End Sub

    Private Sub CmdEditGed_Click(sender As Object, e As EventArgs) Handles cmdEditGed.Click
        Base.EditFile(txtGedDatei.Text, sGedTxtEdit, lMs(8), lMs(6) & vbCrLf)
    End Sub

    ''' <summary>
    ''' A right-click opens the input file with GedShow.exe from the program folder, or else from
    ''' the project's build folder. If neither exists nothing happens, and any exception is ignored.
    ''' </summary>
    Private Sub CmdEditGed_MouseDown(sender As Object, e As MouseEventArgs) Handles cmdEditGed.MouseDown
        If e.Button = MouseButtons.Right Then
            Try
                If e.Button = MouseButtons.Right Then
                    Dim sEdit As String = sAppDir & "\GedShow.exe"
                    If File.Exists(sEdit) Then
                        Base.EditFile(txtGedDatei.Text, sEdit, lMs(8), lMs(6) & vbCrLf)
                    Else
                        sEdit = ProjectAppDir & "\Util\GedShow\GedShow\bin\Release\GedShow.exe"
                        If File.Exists(sEdit) Then Base.EditFile(txtGedDatei.Text, sEdit, lMs(8), lMs(6) & vbCrLf)
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub CmdEditTxtN_Click(sender As Object, e As EventArgs) Handles cmdEditTxtN.Click
        WriteTss("")
        Base.EditFile(lblGedFileNew.Text, sGedTxtEdit, lMs(8), lMs(6) & vbCrLf)
    End Sub

    ''' <summary>
    ''' Same as the right-click on the input file's button, but for the result file.
    ''' </summary>
    Private Sub CmdEditTxtN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdEditTxtN.MouseDown
        If e.Button = MouseButtons.Right Then
            Try
                If e.Button = MouseButtons.Right Then
                    Dim sEdit As String = sAppDir & "\GedShow.exe"
                    If File.Exists(sEdit) Then
                        Base.EditFile(lblGedFileNew.Text, sEdit, lMs(8), lMs(6) & vbCrLf)
                    Else
                        sEdit = ProjectAppDir & "\Util\GedShow\GedShow\bin\Release\GedShow.exe"
                        If File.Exists(sEdit) Then Base.EditFile(lblGedFileNew.Text, sEdit, lMs(8), lMs(6) & vbCrLf)
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub


    Private Sub CmdEditLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditLog.Click
        WriteTss("")
        Base.EditFile(sFiLog, sLogTxtEdit, lMs(8), lMs(6) & vbCrLf)
    End Sub


    ''' <summary>
    ''' The dialog starts in the folder of the current input. Cancelling disables Start.
    ''' </summary>
    Private Sub CmdGedLade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGedLade.Click
        If txtGedDatei.Text.Length > 0 Then
            fileLade.FileName = txtGedDatei.Text
            fileLade.InitialDirectory = Path.GetDirectoryName(txtGedDatei.Text)
        Else
            fileLade.InitialDirectory = "C:\"
            fileLade.FileName = ""
        End If
        fileLade.Filter = lMs(1)
        If fileLade.ShowDialog() = Windows.Forms.DialogResult.OK Then
            sGedFiNaO = fileLade.FileName
            txtGedDatei.Text = sGedFiNaO
            GedFileInit()
        Else
            WriteTss(lMs(9))
            cmdStart.Enabled = False
        End If
    End Sub


    Private Sub CmdInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInfo.Click
        WriteTss("")
        MessageBox.Show(sIniFile, lMs(10), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The help PDF in the ini folder is preferred over the one beside the program. Its name
    ''' depends on the language through lMs(41).
    ''' </summary>
    Private Sub CmdHilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHilfe.Click
        Dim sFiNa As String = lMs(41)
        Dim sFiNaP As String = sAppDir & "\" & sFiNa
        Dim sFiNaE As String = sIniDir & "\" & sFiNa
        If File.Exists(sFiNaE) Then
            Process.Start(sFiNaE)     ' User Pdf
        ElseIf File.Exists(sFiNaP) Then
            Process.Start(sFiNaP)     ' Programm Pdf
        Else
            WriteTss("!" & sFiNaE & lMs(42))
        End If
    End Sub

    Private Sub CmdNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNeu.Click
        InitFormData()
        WriteTss("")
    End Sub

    ''' <summary>
    ''' The name and date format choices for partner notes are usable only while partner notes are
    ''' checked.
    ''' </summary>
    Private Sub ChkAddEliPart_CheckedChanged(sender As Object, e As EventArgs) Handles chkAddEliPart.CheckedChanged
        pnlNameEliPart.Enabled = chkAddEliPart.Checked
    End Sub
    ''' <summary>
    ''' These option changes only move the focus to Start.
    ''' </summary>
    Private Sub ChkDelFam2_CheckedChanged(sender As Object, e As EventArgs) Handles chkDelFam2.CheckedChanged, chkListNoDateRec.CheckedChanged, chkListDelRec.CheckedChanged, rdbDelBC.CheckedChanged
        cmdStart.Focus()
    End Sub


    ''' <summary>
    ''' BC mode disables the range inputs and the partner option, hides the DEAT/BIRT option and
    ''' swaps the explanation labels.
    ''' </summary>
    Private Sub RdbDelBC_CheckedChanged(sender As Object, e As EventArgs) Handles rdbDelBC.CheckedChanged
        pnlDate.Enabled = Not rdbDelBC.Checked
        chkDelD_B.Visible = Not rdbDelBC.Checked  '  = boBereich
        chkAddEliPart.Enabled = Not rdbDelBC.Checked
        lblExplDate.Visible = Not rdbDelBC.Checked
        lblExplDateBC.Visible = rdbDelBC.Checked
        lblDateForm.Enabled = Not rdbDelBC.Checked
    End Sub


    ''' <summary>
    ''' Lets through backspace (8), '.' (46) and the digits 0 to 9 (48 to 57). Every other typed key
    ''' is swallowed.
    ''' </summary>
    Private Sub TxtDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDateBl.KeyPress, txtDateBh.KeyPress, txtDateDl.KeyPress, txtDateDh.KeyPress, txtDateMl.KeyPress, txtDateMh.KeyPress
        Select Case Asc(e.KeyChar)
            Case 8, 46
            Case 48 To 57
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub TxtDateBl_TextChanged(sender As Object, e As EventArgs) Handles txtDateBl.TextChanged
        SetDateColor(txtDateBl)
    End Sub
    Private Sub TxtDateBh_TextChanged(sender As Object, e As EventArgs) Handles txtDateBh.TextChanged
        SetDateColor(txtDateBh)
    End Sub
    Private Sub TxtDateDl_TextChanged(sender As Object, e As EventArgs) Handles txtDateDl.TextChanged
        SetDateColor(txtDateDl)
    End Sub
    Private Sub TxtDateDh_TextChanged(sender As Object, e As EventArgs) Handles txtDateDh.TextChanged
        SetDateColor(txtDateDh)
    End Sub
    Private Sub TxtDateMl_TextChanged(sender As Object, e As EventArgs) Handles txtDateMl.TextChanged
        SetDateColor(txtDateMl)
    End Sub
    Private Sub TxtDateMh_TextChanged(sender As Object, e As EventArgs) Handles txtDateMh.TextChanged
        SetDateColor(txtDateMh)
    End Sub

    Private Sub SetDateColor(ByRef txtBox As TextBox)
        ' The pattern checks the shape only: "2020.13.45" passes. An empty box counts as valid
        ' only while its checkbox is off, as in SetTextBoxColor.
        If txtBox.Text Like "####.##.##" OrElse (txtBox.Text.Length = 0 AndAlso Not txtBox.Enabled) Then
            txtBox.BackColor = SystemColors.Window
        Else
            txtBox.BackColor = Color.Pink
        End If
    End Sub

    ''' <summary>
    ''' Keeps colours and enabled states in step with the file box and the three range checkboxes.
    ''' Colours are set first, then Enabled. The colour is the validity state that IsReady4Start
    ''' reads.
    ''' </summary>
    Private Sub SetBgColor(sender As Object, e As EventArgs) Handles txtGedDatei.TextChanged, chkBirt.CheckedChanged, chkDeat.CheckedChanged, chkMarr.CheckedChanged
        ' Pink when the box is empty or sGedFiNaO does not exist. SystemColors.Control marks a
        ' usable file.
        txtGedDatei.BackColor = IIf(txtGedDatei.Text.Length > 0 AndAlso File.Exists(sGedFiNaO), SystemColors.Control, Color.Pink)
        SetTextBoxColor(chkBirt, txtDateBl, txtDateBh)
        SetTextBoxColor(chkDeat, txtDateDl, txtDateDh)
        SetTextBoxColor(chkMarr, txtDateMl, txtDateMh)
        txtDateBl.Enabled = chkBirt.Checked
        txtDateBh.Enabled = chkBirt.Checked
        txtDateDl.Enabled = chkDeat.Checked
        txtDateDh.Enabled = chkDeat.Checked
        txtDateMl.Enabled = chkMarr.Checked
        txtDateMh.Enabled = chkMarr.Checked
        cmdStart.Focus()
    End Sub

    ''' <summary>
    ''' For a checked range, each bound must match "####.##.##" or it turns pink. For an unchecked
    ''' range, both boxes count as valid whatever they hold.
    ''' </summary>
    Private Sub SetTextBoxColor(cBox As CheckBox, ByRef tBoxL As TextBox, ByRef tBoxH As TextBox)
        If cBox.Checked Then
            tBoxL.BackColor = IIf(tBoxL.Text Like "####.##.##", SystemColors.Window, Color.Pink)
            tBoxH.BackColor = IIf(tBoxH.Text Like "####.##.##", SystemColors.Window, Color.Pink)
        Else
            tBoxL.BackColor = SystemColors.Window
            tBoxH.BackColor = SystemColors.Window
        End If
    End Sub

#Region "--- Main Section ---------------------"

    ''' <summary>
    ''' aIdDel must be sorted before PrepEliPart, Check4DeletedHWC and ReadWriteGedData search it.
    ''' PrepEliPart runs before the under-two families are added, so only date-deleted partners and
    ''' families produce notes.
    ''' </summary>
    Private Sub CmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        WriteTss("")
        If IsReady4Start() Then
            InitReadGed()
            ReadGedData1()
            If boGedOk Then
                aIdDel.Sort()
                If boAddEliPart Then PrepEliPart()
                If chkDelFam2.Checked Then Check4DeletedHWC()   ' --- Delete Families < 2 Persons
                ReadWriteGedData()
                ListRecs()
                cmdEditLog.Focus()
            End If
        Else
            WriteTss(lMs(19))
        End If
        ' Closes the log on both outcomes. The reading passes close it themselves on their error
        ' paths before returning.
        If oFiLog IsNot Nothing Then oFiLog.Close()
    End Sub

    ''' <summary>
    ''' True when the file box shows SystemColors.Control, at least one checkbox is on, and every
    ''' date box shows Window; BC mode waives only the last test. Because it tests the colour names
    ''' "Control" and "Window", other colours in the colour-setting methods would block starting.
    ''' </summary>
    Private Function IsReady4Start() As Boolean
        IsReady4Start = txtGedDatei.BackColor.Name = "Control" AndAlso (chkBirt.Checked OrElse chkDeat.Checked OrElse chkMarr.Checked) _
        AndAlso ((txtDateBl.BackColor.Name = "Window" AndAlso txtDateBh.BackColor.Name = "Window" AndAlso txtDateDl.BackColor.Name = "Window" _
            AndAlso txtDateDh.BackColor.Name = "Window" AndAlso txtDateMl.BackColor.Name = "Window" AndAlso txtDateMh.BackColor.Name = "Window") _
            OrElse rdbDelBC.Checked)
    End Function

    ''' <summary>
    ''' Resets all per-run state before the passes. iAnzI and iAnzF must start at zero because
    ''' ReadGedBase adds to them.
    ''' </summary>
    Private Sub InitReadGed()
        boGedOk = True
        sDate(0, 0) = txtDateBl.Text
        sDate(0, 1) = txtDateBh.Text
        sDate(1, 0) = txtDateDl.Text
        sDate(1, 1) = txtDateDh.Text
        sDate(2, 0) = txtDateMl.Text
        sDate(2, 1) = txtDateMh.Text
        iDelI = 0 : iDelF = 0
        iNewI = 0 : iNewF = 0
        iAnzI = 0 : iAnzF = 0
        iRecI = 0 : iRecF = 0
        iLogD = 0
        aIndiId.Clear()
        aFamId.Clear()
        aIdDel.Clear()
        aDelFam2.Clear()
        aDelPart.Clear()
        boBereich = rdbBereich.Checked
        ' Partner notes and the DEAT-before-BIRT rule are ignored in BC mode, even when their
        ' boxes are checked.
        boAddEliPart = boBereich AndAlso chkAddEliPart.Checked
        boDelD_B = boBereich AndAlso chkDelD_B.Checked
        ' In BC mode every flag is on, so ListRecs shows all date columns and all no-date lists.
        boDate(0) = chkBirt.Checked OrElse rdbDelBC.Checked     ' BIRT checked
        boDate(1) = chkDeat.Checked OrElse rdbDelBC.Checked     ' DEAT checked
        boDate(2) = chkMarr.Checked OrElse rdbDelBC.Checked     ' MARR checked
    End Sub

    ''' <summary>
    ''' For each person with both FAMC and FAMS, it looks at each of the person's own families.
    ''' Where the partner or that family was deleted, it builds a NOTE line for PrepIndiOut to
    ''' append and a log line for ListRecs. It reads sDaI, sDaF, aIndiId, aFamId and the sorted
    ''' aIdDel.
    ''' </summary>
    Private Sub PrepEliPart()
        Dim sPart() As String, sName As String, sPartId As String
        Dim idx As Integer, idxP As Integer, idxI As Integer, idxN As Integer
        For idx = 0 To iAnzI - 1
            If sDaI(6, idx) <> "" AndAlso sDaI(7, idx) <> "" Then   ' FAMC + FAMS
                sName = ""
                sPart = sDaI(7, idx).Split("¤"c)
                For idxP = 0 To sPart.Length - 1
                    ' The index in aFamId equals the family's row in sDaF.
                    idxI = aFamId.IndexOf(sPart(idxP))
                    If idxI > -1 Then
                        sPartId = ""
                        ' The partner is the HUSB unless that is this person or empty; then it is
                        ' the WIFE on the same terms. HUSB @I1@ (this person) with WIFE @I2@ gives
                        ' @I2@. A family holding only this person gives "" and is skipped.
                        If sDaF(4, idxI) <> sDaI(0, idx) AndAlso sDaF(4, idxI) <> "" Then
                            sPartId = sDaF(4, idxI)
                        ElseIf sDaF(5, idxI) <> sDaI(0, idx) AndAlso sDaF(5, idxI) <> "" Then
                            sPartId = sDaF(5, idxI)
                        End If
                        If sPartId <> "" Then              ' found FAMS Partner
                            ' A note is made when the partner or the family itself was deleted.
                            ' The partner must still have a row in aIndiId to be described.
                            If aIdDel.BinarySearch(sPartId) > -1 OrElse aIdDel.BinarySearch(sPart(idxP)) > -1 Then
                                idxN = aIndiId.IndexOf(sPartId)      ' Partner is deleted and partnerFAM
                                If idxN > -1 Then
                                    Dim sDat1 As String = PrepDate(sDaI(9, idxN), sDaI(1, idxN))
                                    ' Each partner adds ", oo <marriage date> <name>", plus ", *
                                    ' <birth date>" when known. Substring(2) later cuts the
                                    ' leading ", " of the first entry.
                                    sName &= ", oo " & PrepDate(sDaF(6, idxI), sDaF(1, idxI)) & " " & PrepName(idxN) & IIf(sDat1 = "", "", ", * " & sDat1)
                                    ' The person's FAMS list with this family's id taken out,
                                    ' shown in brackets. Eight spaces are used when that text is
                                    ' empty.
                                    sDat1 = sDaI(7, idx).Replace(sDaF(0, idxI), "")   ' the other FAMS
                                    If sDat1 <> "" Then sDat1 = " (" & sDat1 & ")" Else sDat1 = "        "
                                    ' The name is padded and cut to 30 characters so the columns
                                    ' under the lMs(36) header line up.
                                    aDelPart.Add(sDaI(0, idx) & " *" & sDaI(1, idx) & "  " & sDaI(5, idx).PadRight(30).Substring(0, 30) & "  " & sDaF(0, idxI) _
                                              & sDat1 & "  " & sDaI(0, idxN) & "  " & sName.Substring(2))
                                End If
                            End If
                        End If
                    End If
                Next
                ' Stored in the emptied column 8. PrepIndiOut appends it to the person's output
                ' record.
                If sName.Length > 0 Then sDaI(8, idx) = "1 NOTE " & sName.Substring(2)   ' Form Part
            End If
        Next
    End Sub

    ''' <summary>
    ''' Date text for a partner note. Combo index 0 keeps the original DATE text sDateO. Otherwise
    ''' the sortable sDateF is turned around and zero parts are dropped: "1850.03.07" gives
    ''' "07.03.1850", "1850.03.00" gives "03.1850", "1850.00.00" gives "1850", and sDat0 gives "".
    ''' </summary>
    Private Function PrepDate(ByVal sDateO As String, ByVal sDateF As String) As String
        If cmbDateEliPart.SelectedIndex = 0 Then
            PrepDate = sDateO
        ElseIf sDateF = sDat0 Then
            PrepDate = ""
        Else
            Dim sArrD() As String = sDateF.Split(".")
            If sArrD(2) <> "00" Then
                PrepDate = sArrD(2) & "." & sArrD(1) & "." & sArrD(0)
            ElseIf sArrD(1) <> "00" Then
                PrepDate = sArrD(1) & "." & sArrD(0)
            Else
                PrepDate = sArrD(0)
            End If
        End If
    End Function

    ''' <summary>
    ''' Name text for a partner note, built from the first NAME value, where slashes mark the
    ''' surname. "John /Smith/" splits into "John ", "Smith", "" and gives "John Smith" for combo
    ''' index 0, "Smith, John" otherwise. A name without slashes is only trimmed.
    ''' </summary>
    Private Function PrepName(ByVal idx As Integer) As String
        Dim sArrN() As String = sDaI(5, idx).Split("/")   ' Nachname
        If sArrN.Length > 1 Then
            Select Case cmbNameEliPart.SelectedIndex
                Case 0  ' Vorname Nachname
                    PrepName = sArrN(0).Trim() & " " & sArrN(1)
                Case Else
                    PrepName = sArrN(1) & ", " & sArrN(0).Trim()
            End Select
        Else
            PrepName = sArrN(0).Trim()
        End If
    End Function

    ''' <summary>
    ''' Works on the member counts from ReadFamRec and skips families already marked. Removing a
    ''' family here changes no other family's count, since the member lists hold only person ids.
    ''' </summary>
    Private Sub Check4DeletedHWC()
        '   Delete all F, where amount of HUSB,WIFE,CHIL < 2
        For idx As Integer = 0 To iAnzF - 1
            If Not boDaFDel(idx) Then
                Dim sArrF() As String = sDaF(2, idx).Split("¤"c)    ' Id.s of HUSB WIFE CHIL
                For idxF As Integer = 0 To sArrF.Length - 1
                    ' Example: HUSB, WIFE and one CHIL give 3. With the husband deleted 2 remain
                    ' and the family stays; with the wife deleted too, 1 remains and the family
                    ' goes.
                    If aIdDel.BinarySearch(sArrF(idxF)) > -1 Then iDaF(1, idx) -= 1  ' Member of F deleted
                Next
                If iDaF(1, idx) < 2 Then        'Mark F to be deleted
                    aDelFam2.Add(sDaF(0, idx))
                    boDaFDel(idx) = True
                End If
            End If
        Next
        ' --- Sort lists
        If aDelFam2.Count > 0 Then
            ' The new family ids join aIdDel, and both lists are re-sorted so the BinarySearch
            ' calls in ReadWriteGedData and ListRecs keep working.
            aIdDel.AddRange(aDelFam2)
            aIdDel.Sort()
            aDelFam2.Sort()
        End If
    End Sub


    ''' <summary>
    ''' Removes earlier result and log files, opens the log with a header and counts records with
    ''' ReadGedBase. It then sizes the tables and reads the file again, handing each finished INDI
    ''' or FAM record in aBuff to the Prep routine of the chosen mode. A record is handled when the
    ''' next level-0 line arrives, so the buffer left at end of file is not handled here.
    ''' </summary>
    Private Sub ReadGedData1()
        If File.Exists(sGedFiNaN) Then File.Delete(sGedFiNaN)
        ' boGedUtf8 is passed to every later open of the input, result and log files, so all three
        ' follow the same encoding choice.
        boGedUtf8 = Not Base.CheckAndConvert2Utf8(sGedFiNaO, False)
        ' Total line count, shown as the target in the progress messages.
        iCntGedT = Base.GetLinesOfFile(sGedFiNaO)
        WriteTss("")
        If File.Exists(sFiLog) Then File.Delete(sFiLog)
        oFiLog = Base.FileOpen4Write(sFiLog, boGedUtf8)
        oFiLog.WriteLine(lMs(12) & Now & " - DelIndiFam-Version: " & PgmVers)
        oFiLog.WriteLine(lMs(14) & sGedFiNaO & lMs(15) & File.GetLastWriteTime(sGedFiNaO))
        oFiLog.WriteLine(lMs(16) & sGedFiNaN & Chr(34))
        oFiLog.WriteLine(Now & lMs(17))
        ' - read records of GEDCOM-file
        ReadGedBase()
        If boGedOk Then
            ' - First reading of ged-file: analyzing + preparing data
            ReDim sDaI(bsDaI, iAnzI - 1), sDaF(bsDaF, iAnzF - 1), boDaIDel(iAnzI - 1), boDaFDel(iAnzF - 1), iDaF(1, iAnzF - 1)
            oFiLog.WriteLine(Base.InsDat(lMs(13), iAnzI.ToString, iAnzF.ToString(), "", ""))
            oFiR = Base.FileOpen4Read(sGedFiNaO, boGedUtf8)
            ' ReadGedBase checked the first line as "0 HEAD" and left cRtyp at "H", so the header
            ' is buffered but never analysed.
            iCntGedO = 1    ' Read line 1
            aBuff.Clear()
            sTxt = oFiR.ReadLine()
            sFrst = sTxt
            aBuff.Add(sTxt)
            sTxt = oFiR.ReadLine()
            While sTxt IsNot Nothing
                sTxt = sTxt.TrimStart
                iCntGedO += 1
                If iCntGedO Mod iStep = 0 Then
                    WriteTss(lMs(21) & iCntGedO.ToString("#,##0") & " (=> " & iCntGedT.ToString("#,##0") & ")") ' 100 lines read
                    Application.DoEvents()
                End If
                If sTxt.Length <> 0 Then
                    ' Each non-empty line must be a digit, a space, then "@", "_" or an upper-case
                    ' letter. "1 NAME" and "0 @I1@ INDI" pass; "1 name" and "12 NOTE" fail and
                    ' stop the run with boGedOk False.
                    If Not (sTxt Like "# [@_A-Z]*") Then
                        If sTxt.Length > 10 Then sTxt = sTxt.Substring(0, 10) & ".."
                        WriteOutLT(Base.InsDat(lMs(22), iCntGedO.ToString("#,##0"), sTxt, "", ""))
                        oFiR.Close()
                        oFiLog.Close()
                        boGedOk = False
                        Exit Sub
                    End If
                    ' A level-0 line closes the buffered record, which is handled now, and opens
                    ' the next one.
                    If sTxt.StartsWith("0") Then
                        sFrst = sTxt
                        ' Lade Buffer bis nächsten Satz
                        If "FI".IndexOf(cRtyp) >= 0 Then
                            ' The id runs from position 2 to the "@ " after it. "0 @I12@ INDI" has
                            ' "@ " at 6, so Substring(2, 5) gives "@I12@". A line with no "@ "
                            ' after position 1 gives "".
                            Dim idx As Int32 = aBuff(0).ToString.IndexOf("@ ")
                            If idx < 2 Then
                                xRef = ""
                            Else
                                xRef = aBuff(0).ToString.Substring(2, idx - 1)
                            End If
                            ' iBuff fixes the record length for ReadIndiRec, ReadFamRec and
                            ' GetDate, which step through aBuff with iB.
                            iBuff = aBuff.Count
                            Select Case cRtyp
                                Case "I"
                                    If boBereich Then
                                        PrepIndiData()  ' -- INDI Record + Store primary data 
                                    Else
                                        PrepIndiDataBC()  ' -- INDI Record + Store primary data 
                                    End If
                                Case "F"
                                    If boBereich Then
                                        PrepFamData()  ' -- FAM Record 
                                    Else
                                        PrepFamDataBC()  ' -- FAM Record + Store primary data 
                                    End If
                                Case Else
                            End Select
                        End If
                        ' Satz-Anfang entdeckt
                        cRtyp = FindRtyp()
                    Else                            ' rest of Record
                        ' Sub-lines join the current record.
                        aBuff.Add(sTxt)
                    End If
                End If
                sTxt = oFiR.ReadLine()
            End While
            oFiR.Close()
        End If
    End Sub  '-------------------------------------------------------------------------------------------------------

    Private Sub ReadGedBase()
        boGedOk = True
        WriteTss("")
        oFiR = Base.FileOpen4Read(sGedFiNaO, boGedUtf8)
        ' - Checking line 1 = "0 HEAD"  ----------------------------------------
        sTxt = oFiR.ReadLine()
        If sTxt Is Nothing Then
            WriteOutLT(lMs(18))
            oFiR.Close()
            oFiLog.Close()
            boGedOk = False
            Exit Sub
        Else
            sTxt = sTxt.TrimStart()     ' Fehlerkorrektur eines KK-Programm: Zeilen fangen mit Leerzeichen an!
        End If
        ' Line counting starts at 1 for the header. On failure both files are closed and boGedOk
        ' is False, which CmdStart_Click and ReadGedData1 check.
        iCntGedO = 1
        If sTxt.StartsWith("0 HEAD") Then
            cRtyp = "H"
        Else
            WriteOutLT(lMs(20))
            oFiR.Close()
            oFiLog.Close()
            boGedOk = False
            Exit Sub
        End If

        While sTxt IsNot Nothing
            sTxt = sTxt.TrimStart()     ' Fehlerkorrektur eines KK-Programm: Zeilen fangen mit Leerzeichen an!
            iCntGedO += 1
            If iCntGedO Mod iStep = 0 Then
                WriteTss(lMs(21) & iCntGedO.ToString("#,##0") & " (=> " & iCntGedT.ToString("#,##0") & ")") ' 100 lines read
                Application.DoEvents()
            End If
            If sTxt.StartsWith("0") Then
                sTxt = sTxt.Trim()      ' leere Chr am Ende entfernen
                If sTxt.EndsWith("INDI") Then
                    iAnzI += 1
                ElseIf sTxt.EndsWith("FAM") Then
                    iAnzF += 1
                End If
            End If
            sTxt = oFiR.ReadLine()      ' next line
        End While
        WriteTss(lMs(21) & iCntGedO.ToString("#,##0"))
        Application.DoEvents()
        oFiR.Close()
    End Sub

    ''' <summary>
    ''' INDI record in aBuff, date-range mode: deleted when the BIRT or DEAT date lies outside its
    ''' range, or, with boDelD_B, when the DEAT year is below the BIRT year. A missing date never
    ''' deletes.
    ''' </summary>
    Private Sub PrepIndiData()
        ' ReadIndiRec fills row iRecI. The dates are read from that row before EndRec flags it and
        ' advances iRecI.
        ReadIndiRec()
        Dim sB As String = sDaI(1, iRecI), sD As String = sDaI(2, iRecI)
        ' Years compare as four-character text. BIRT "1850.05.01" with DEAT "1820.00.00" gives
        ' "1820" < "1850", so the person goes. With a BIRT range of 1800.01.01 to 1899.12.31, BIRT
        ' "1905.02.03" is outside and deletes too.
        EndRec(IsOutOfRange(sB, 0) OrElse IsOutOfRange(sD, 1) OrElse
               (boDelD_B AndAlso sB <> sDat0 AndAlso sD <> sDat0 AndAlso sD.Substring(0, 4) < sB.Substring(0, 4)), boDaIDel, iRecI)
    End Sub

    ''' <summary>
    ''' INDI record in aBuff, BC mode: deleted when a BIRT, CHR, DEAT or BURI date has B.C. or BC.
    ''' </summary>
    Private Sub PrepIndiDataBC()
        ReadIndiRec()
        ' In BC mode the columns hold the DATE text itself, as GetDateBC returns it, so the B.C.
        ' test sees the original wording.
        EndRec(IsBC(sDaI(1, iRecI)) OrElse IsBC(sDaI(2, iRecI)) OrElse IsBC(sDaI(3, iRecI)) OrElse IsBC(sDaI(4, iRecI)), boDaIDel, iRecI)
    End Sub

    Private Sub PrepFamData()
        ReadFamRec()
        ' Only the first MARR date decides, tested against range 2.
        EndRec(IsOutOfRange(sDaF(1, iRecF), 2), boDaFDel, iRecF)
    End Sub

    Private Sub PrepFamDataBC()
        ReadFamRec()
        EndRec(IsBC(sDaF(1, iRecF)), boDaFDel, iRecF)
    End Sub

    ''' <summary>
    ''' Reads the INDI record in aBuff into row iRecI of sDaI: id, first name, the FAMC and FAMS ids
    ''' joined by "¤", and the first dates of BIRT, DEAT, BURI and CHR. Where BIRT has no date the CHR
    ''' date stands in, where DEAT has none the BURI date. sDaI(8) is left empty for PrepEliPart.
    ''' </summary>
    Private Sub ReadIndiRec()
        ' Date columns start as sDat0, so a missing event keeps the no-date mark. The FAMC and
        ' FAMS columns are still Nothing from the ReDim.
        Dim sTag As String = "", sMrk As String = "", sDat As String
        aIndiId.Add(xRef)
        sDaI(0, iRecI) = xRef
        ' Columns 1 to 4 are BIRT, DEAT, BURI and CHR.
        For k As Integer = 1 To 4
            sDaI(k, iRecI) = sDat0
        Next
        sDaI(5, iRecI) = ""
        iB = 1
        While iB < iBuff
            Base.SplitTagMerkmal(sTag, sMrk, aBuff(iB).ToString, True)
            Select Case sTag
                Case "1 NAME"
                    If sDaI(5, iRecI) = "" Then sDaI(5, iRecI) = sMrk
                Case "1 FAMC"
                    sDaI(6, iRecI) = AddId(sDaI(6, iRecI), Base.GetIdNo(aBuff(iB).ToString))
                Case "1 FAMS"
                    sDaI(7, iRecI) = AddId(sDaI(7, iRecI), Base.GetIdNo(aBuff(iB).ToString))
                Case "1 BIRT", "1 DEAT", "1 BURI", "1 CHR"
                    ' The leading "" makes a tag's position equal its column: "1 BIRT" 1, "1 DEAT"
                    ' 2, "1 BURI" 3, "1 CHR" 4.
                    Dim k As Integer = Array.IndexOf({"", "1 BIRT", "1 DEAT", "1 BURI", "1 CHR"}, sTag)
                    ' GetDateX leaves iB on the DATE line or on the event's last sub-line. The iB
                    ' += 1 below moves past it, and any remaining sub-lines match no level-1 tag
                    ' and are passed over.
                    sDat = GetDateX(sTag)
                    ' Only the first event of each kind counts.
                    If sDaI(k, iRecI) = sDat0 Then sDaI(k, iRecI) = sDat
            End Select
            iB += 1
        End While
        If sDaI(1, iRecI) = sDat0 Then sDaI(1, iRecI) = sDaI(4, iRecI)
        If sDaI(2, iRecI) = sDat0 Then sDaI(2, iRecI) = sDaI(3, iRecI)
        ' GetDate leaves CHR's original text in column 8. It becomes the birth text in column 9
        ' when BIRT had none, and column 8 is then cleared.
        If sDaI(9, iRecI) = "" Then sDaI(9, iRecI) = sDaI(8, iRecI)
        sDaI(8, iRecI) = ""
    End Sub

    ''' <summary>
    ''' Reads the FAM record in aBuff into row iRecF of sDaF: id, the first HUSB and WIFE, all HUSB,
    ''' WIFE and CHIL ids joined by "¤" with their number in iDaF(1), and the first MARR date.
    ''' </summary>
    Private Sub ReadFamRec()
        Dim sTag As String = "", sMrk As String = "", sDat As String, sId As String
        aFamId.Add(xRef)
        sDaF(0, iRecF) = xRef
        sDaF(1, iRecF) = sDat0
        iB = 1
        While iB < iBuff
            Base.SplitTagMerkmal(sTag, sMrk, aBuff(iB).ToString, True)
            Select Case sTag
                Case "1 HUSB", "1 WIFE", "1 CHIL"
                    sId = Base.GetIdNo(aBuff(iB).ToString)
                    sDaF(2, iRecF) = AddId(sDaF(2, iRecF), sId)
                    ' Every reference counts, so an id listed twice counts twice.
                    iDaF(1, iRecF) += 1
                    If sTag = "1 HUSB" AndAlso sDaF(4, iRecF) = "" Then sDaF(4, iRecF) = sId
                    If sTag = "1 WIFE" AndAlso sDaF(5, iRecF) = "" Then sDaF(5, iRecF) = sId
                Case "1 MARR"
                    sDat = GetDateX(sTag)
                    If sDaF(1, iRecF) = sDat0 Then sDaF(1, iRecF) = sDat
            End Select
            iB += 1
        End While
    End Sub

    Private Function AddId(ByVal sIds As String, ByVal sId As String) As String
        Return IIf(sIds = "", "", sIds & "¤") & sId
    End Function

    ''' <summary>
    ''' The event's date at line iB: the sortable form through GetDate, or in BC mode the DATE text
    ''' through GetDateBC. Both move iB over the event's sub-lines.
    ''' </summary>
    Private Function GetDateX(ByVal sLvl As String) As String
        ' iB is the form field, passed ByRef, so the callee's moves through the record stay.
        If boBereich Then Return GetDate(sLvl, iB)
        Return GetDateBC(sLvl, iB)
    End Function

    ''' <summary>
    ''' A date outside range k of sDate while that range is checked. The YYYY.MM.DD forms compare as
    ''' text, both bounds inside the range; sDat0 is never outside.
    ''' </summary>
    Private Function IsOutOfRange(ByVal sDat As String, ByVal k As Integer) As Boolean
        ' With bounds "1800.01.01" and "1899.12.31", "1850.00.00" is inside, "1799.12.31" is below
        ' and "1900.01.01" is above. Fixed width and zero padding keep text order the same as date
        ' order.
        Return boDate(k) AndAlso sDat <> sDat0 AndAlso (sDat < sDate(k, 0) OrElse sDat > sDate(k, 1))
    End Function

    ''' <summary>
    ''' Contains is case-sensitive, so "bc" or "b.c." does not match.
    ''' </summary>
    Private Function IsBC(ByVal sDat As String) As Boolean
        Return sDat.Contains("B.C.") OrElse sDat.Contains("BC")
    End Function

    ''' <summary>
    ''' Ends the reading of a record: a deleted one is marked in boDaDel and its id goes to aIdDel.
    ''' </summary>
    Private Sub EndRec(ByVal boDel As Boolean, ByVal boDaDel() As Boolean, ByRef iRec As Int32)
        ' Called for every record, so iRec advances in step with the table rows whether or not the
        ' record is deleted.
        If boDel Then
            boDaDel(iRec) = True
            aIdDel.Add(xRef)
        End If
        iRec += 1
    End Sub

    ''' <summary>
    ''' Searches the deeper lines after the event line at iB for the first "2 DATE". It stores the
    ''' original text for BIRT, CHR or MARR, converts it through Base.Build1DatePre to YYYY.MM.DD,
    ''' and logs it when boSort comes back False. It returns sDat0 when there is no DATE, an empty
    ''' one, or a result in another form. The local sDate hides the range field of the same name.
    ''' </summary>
    Private Function GetDate(ByVal sLvl As String, ByRef iB As Int32) As String
        Dim sTag As String = "", sMrk As String = "", boSort As Boolean = True, sDate As String, lvl As Byte = 0
        GetDate = sDat0
        ' Sub-lines are those whose level character is "2" or above, compared as characters.
        While iB < iBuff - 1 AndAlso aBuff(iB + 1).ToString.Chars(0) >= "2"
            iB += 1
            Base.SplitTagMerkmal(sTag, sMrk, aBuff(iB).ToString, True)
            If sTag = "2 DATE" Then
                sMrk = sMrk.Trim
                If sMrk.Length = 0 Then Exit Function
                Select Case sLvl
                    Case "1 BIRT"
                        If sDaI(9, iRecI) = "" Then sDaI(9, iRecI) = sMrk
                    Case "1 CHR"
                        If sDaI(8, iRecI) = "" Then sDaI(8, iRecI) = sMrk
                    Case "1 MARR"
                        If sDaF(6, iRecF) = "" Then sDaF(6, iRecF) = sMrk
                End Select
                sDate = Base.Build1DatePre(sMrk, boSort, lvl, True, ".")
                If Not (sDate Like "####.##.##") Then sDate = sDat0
                GetDate = sDate
                If Not boSort Then WriteLogD(iCntGedO - (iBuff - iB), sLvl, aBuff(iB).ToString & " => Sort: " & sDate & IIf(sDate = sDat0, " ##", ""))
                Exit Function
            End If
        End While
    End Function

    ''' <summary>
    ''' Walks the lines the same way as GetDate, but returns the trimmed DATE text unchanged for the
    ''' B.C. test, or sDat0 when there is none.
    ''' </summary>
    Private Function GetDateBC(ByVal sLvl As String, ByRef iB As Int32) As String
        Dim sTag As String = "", sMrk As String = ""
        GetDateBC = sDat0
        While iB < iBuff - 1 AndAlso aBuff(iB + 1).ToString.Chars(0) >= "2"
            iB += 1
            Base.SplitTagMerkmal(sTag, sMrk, aBuff(iB).ToString, True)
            If sTag = "2 DATE" Then
                sMrk = sMrk.Trim
                If sMrk.Length = 0 Then Exit Function
                Select Case sLvl
                    Case "1 BIRT"
                        If sDaI(9, iRecI) = "" Then sDaI(9, iRecI) = sMrk
                    Case "1 CHR"
                        If sDaI(8, iRecI) = "" Then sDaI(8, iRecI) = sMrk
                    Case "1 MARR"
                        If sDaF(6, iRecF) = "" Then sDaF(6, iRecF) = sMrk
                End Select
                GetDateBC = sMrk
                Exit Function
            End If
        End While
    End Function

    ''' <summary>
    ''' Re-reads the input in the same record order, keeping iRecI and iRecF in step with the table
    ''' rows so that PrepIndiOut finds each person's note. Deleted records are counted and not
    ''' written. Kept INDI and FAM records lose the lines that point to deleted ids. The header gets
    ''' the program and source-file lines, and all other records are copied as read.
    ''' </summary>
    Private Sub ReadWriteGedData()
        If File.Exists(sGedFiNaN) Then File.Delete(sGedFiNaN)
        WriteTss("")
        Dim idx As Int32
        oFiLog.WriteLine(vbCrLf & Now & lMs(34))
        oFiR = Base.FileOpen4Read(sGedFiNaO, boGedUtf8)
        iCntGedO = 1    ' Read line 1
        iCntGedN = 0
        iRecI = 0 : iRecF = 0
        aBuff.Clear()
        sTxt = oFiR.ReadLine()
        sFrst = sTxt
        aBuff.Add(sTxt)
        ' The first line is taken as the header, as ReadGedBase checked.
        cRtyp = "H"
        sTxt = oFiR.ReadLine()
        ' The result file was deleted above, so this starts it afresh.
        oFiW = Base.FileOpen4Write(sGedFiNaN, boGedUtf8)
        While sTxt IsNot Nothing
            sTxt = sTxt.TrimStart()     ' Fehlerkorrektur eines KK-Programm: Zeilen fangen mit Leerzeichen an!
            iCntGedO += 1
            If iCntGedO Mod iStep = 0 Then
                WriteTss(lMs(21) & iCntGedO.ToString("#,##0") & " (=> " & iCntGedT.ToString("#,##0") & ")" & lMs(39) & iCntGedN.ToString("#,##0"))
                Application.DoEvents()
            End If
            If sTxt.Length = 0 Then
                '            skip empty lines / Leerzeilen überlesen
            Else                                ' not empty
                If sTxt.StartsWith("0") Then
                    sFrst = sTxt
                    ' Same id cut as in ReadGedData1: "0 @F3@ FAM" gives "@F3@".
                    idx = aBuff(0).ToString.IndexOf("@ ")
                    If idx < 2 Then xRef = "" Else xRef = aBuff(0).ToString.Substring(2, idx - 1)
                    Select Case cRtyp
                        Case "I"
                            ' --- Check ref-no in first line: record: @abc@
                            If aIdDel.BinarySearch(xRef) > -1 Then    ' found id to be deleted
                                iDelI += 1
                            Else
                                ' --- Search + delete sub levels with deleted ref-No
                                PrepIndiOut()
                            End If
                            ' Advances for every INDI, deleted or not, to stay aligned with the
                            ' sDaI rows.
                            iRecI += 1
                        Case "F"
                            ' --- Check ref-no in first line: record: @abc@
                            If aIdDel.BinarySearch(xRef) > -1 Then    ' found id to be deleted
                                iDelF += 1
                            Else
                                ' --- Search + delete sub levels with deleted ref-No
                                PrepFamOut()
                            End If
                            iRecF += 1
                        Case "H"
                            '                modify new ged ------- --------- --------- --------- ---------
                            ' - GSP header bearbeiten
                            Dim sArr() As String = Base.ConvAL2SA(aBuff)
                            ' The load handler appended "  -  " and the version or lMs(35) to the
                            ' title, and " V " plus PgmVers goes in front of that part. Example:
                            ' "GSP Special - DelIndiFam V 2.0.1  -  not licensed".
                            idx = Me.Text.IndexOf("  - ")
                            If idx > -1 Then
                                Base.HeaderAddInfoS(sArr, aBuff.Count, Base.InsDat(lMs(23), Me.Text.Insert(idx, " V " & PgmVers), "", "", ""), Base.InsDat(lMs(24), txtGedDatei.Text, "", "", "") & File.GetLastWriteTime(sGedFiNaO))
                            Else
                                Base.HeaderAddInfoS(sArr, aBuff.Count, Base.InsDat(lMs(23), Me.Text & "  - V " & PgmVers, "", "", ""), Base.InsDat(lMs(24), txtGedDatei.Text, "", "", "") & File.GetLastWriteTime(sGedFiNaO))
                            End If
                            aBuff = Base.ConvSA2AL(sArr)
                            ' --- all buffer lines to new gedfile
                            GedAus()
                        Case Else
                            ' --- all buffer lines to new gedfile
                            GedAus()
                    End Select
                    cRtyp = FindRtyp()
                Else                            ' rest of Record
                    aBuff.Add(sTxt)
                End If
            End If
            sTxt = oFiR.ReadLine()
        End While
        ' Writes the buffer left at end of file.
        GedAus()
        oFiLog.WriteLine(Now & lMs(25))
        oFiLog.WriteLine(iCntGedO.ToString("#,##0") & lMs(26))
        oFiLog.WriteLine(iCntGedN.ToString("#,##0") & lMs(27))
        oFiLog.WriteLine(Base.InsDat(lMs(31), iDelI, iDelF, "", ""))
        oFiLog.WriteLine(Base.InsDat(lMs(38), iNewI, iNewF, "", ""))
        oFiR.Close()
        oFiW.Close()
        WriteTss(lMs(33))
    End Sub

    ''' <summary>
    ''' Walks the kept person's lines. Each FAMC, FAMS, ASSO or _ASSO line, and each deeper ASSO
    ''' line, is passed to CheckAndDelSubLvl, which removes it and its sub-lines when the id was
    ''' deleted and steps idx back so that no line is skipped. Then the partner note is appended,
    ''' the record counted and written.
    ''' </summary>
    Private Sub PrepIndiOut()
        Dim sTag As String = "", sMrk As String = ""
        Dim idx As Integer = 1
        While idx < aBuff.Count
            If aBuff(idx).ToString.StartsWith("1 ") Then
                Base.SplitTagMerkmal(sTag, sMrk, aBuff(idx).ToString, True)
                If sTag = "1 FAMC" OrElse sTag = "1 FAMS" OrElse sTag = "1 ASSO" OrElse sTag = "1 _ASSO" Then       ' Check ref to deleted id and delete lines
                    CheckAndDelSubLvl(idx)
                End If
            Else
                ' "ASSO @" at position 2 or 3 catches "2 ASSO @I5@" and "2 _ASSO @I5@". Level-1
                ' lines are handled above.
                Select Case aBuff(idx).ToString.IndexOf("ASSO @")
                    Case 2 To 3     'project specific _ASSO
                        CheckAndDelSubLvl(idx)
                    Case Else       'ASSO without levels 
                End Select
            End If
            idx += 1
        End While
        If boAddEliPart Then
            If sDaI(8, iRecI) <> "" Then aBuff.Add(sDaI(8, iRecI))
        End If
        iNewI += 1
        GedAus()
    End Sub

    ''' <summary>
    ''' Same walk as PrepIndiOut for a kept family, with HUSB, WIFE, CHIL, ASSO and _ASSO
    ''' references.
    ''' </summary>
    Private Sub PrepFamOut()
        Dim sTag As String = "", sMrk As String = ""
        Dim idx As Integer = 1
        While idx < aBuff.Count
            If aBuff(idx).ToString.StartsWith("1 ") Then
                Base.SplitTagMerkmal(sTag, sMrk, aBuff(idx).ToString, True)
                If sTag = "1 HUSB" OrElse sTag = "1 WIFE" OrElse sTag = "1 CHIL" OrElse sTag = "1 ASSO" OrElse sTag = "1 _ASSO" Then       ' Check ref to deleted id and delete lines
                    CheckAndDelSubLvl(idx)
                End If
            Else
                Select Case aBuff(idx).ToString.IndexOf("ASSO @")
                    Case 2 To 3     'project specific _ASSO
                        CheckAndDelSubLvl(idx)
                    Case Else       'ASSO without levels 
                End Select
            End If
            idx += 1
        End While
        iNewF += 1
        GedAus()
    End Sub

    Private Sub CheckAndDelSubLvl(ByRef idx As Integer)
        Dim sId As String = Base.GetIdNo(aBuff(idx).ToString), c1 As Char = aBuff(idx).ToString.Chars(0)
        If aIdDel.BinarySearch(sId) > -1 Then    ' found FAMC/FAMS/ASSO/_ASSO/HUSB/WIFE/CHIL Id to be deleted
            aBuff.RemoveAt(idx)
            If aBuff.Count > idx Then
                While c1 < aBuff(idx).Chars(0) AndAlso idx < aBuff.Count
                    aBuff.RemoveAt(idx)
                    If aBuff.Count <= idx Then Exit While
                End While
            End If
            idx -= 1    ' next line is moved to line idx
        End If
    End Sub

    ''' <summary>
    ''' Writes the optional lists to the log: deleted INDI and FAM rows with the tested dates,
    ''' families removed for fewer than two members, records without dates, and the partner notes.
    ''' </summary>
    Private Sub ListRecs()
        Dim idx As Integer, idN As Integer, iWidth As Integer, imax As Integer
        ' Numbers are right-aligned to the digit count of the larger deletion count; 1234 deleted
        ' INDI and 56 FAM give width 4.
        imax = Math.Max(iDelI, iDelF)
        iWidth = imax.ToString.Length
        If chkListDelRec.Checked Then
            oFiLog.WriteLine(vbCrLf & lMs(28))
            idN = 0
            For idx = 0 To iAnzI - 1
                If boDaIDel(idx) Then
                    idN += 1
                    If idN = 1 Then oFiLog.WriteLine(lMs(29) & IIf(boDate(0), "    BIRT", "") & IIf(boDate(1), "    DEAT", "") & "    NAME" & vbCrLf & "-".PadRight(50, "-"c))
                    oFiLog.WriteLine(idN.ToString.PadLeft(iWidth) & ": " & sDaI(0, idx) & IIf(boDate(0), "  " & sDaI(1, idx), "") & IIf(boDate(1), "  " & sDaI(2, idx), "") & "  " & sDaI(5, idx))
                End If
            Next
            idN = 0
            For idx = 0 To iAnzF - 1
                If boDaFDel(idx) Then
                    idN += 1
                    If idN = 1 Then oFiLog.WriteLine(vbCrLf & lMs(29) & IIf(boDate(2), "    MARR", "") & vbCrLf & "-".PadRight(50, "-"c))
                    ' "<2P" flags families whose member count, as lowered by Check4DeletedHWC, is
                    ' below two.
                    oFiLog.WriteLine(idN.ToString.PadLeft(iWidth) & ": " & sDaF(0, idx) & IIf(boDate(2), "  " & sDaF(1, idx), "") & IIf(iDaF(1, idx) < 2, "   <2P", ""))
                End If
            Next
            ' --- delete Families <2 persons
            If aDelFam2.Count > 0 Then
                oFiLog.WriteLine(vbCrLf & lMs(37))
                Dim x As Int32 = 0
                sTxt = ""
                ' Ten ids go on each log line.
                For idx = 0 To aDelFam2.Count - 1
                    x += 1
                    sTxt &= "  " & aDelFam2(idx)
                    If x = 10 Then
                        oFiLog.WriteLine(sTxt)
                        x = 0
                        sTxt = ""
                    End If
                Next
                If sTxt.Length > 0 Then oFiLog.WriteLine(sTxt)
            End If
        End If
        If chkListNoDateRec.Checked Then
            oFiLog.WriteLine(vbCrLf & lMs(32))
            If boDate(0) OrElse boDate(1) Then
                idN = 0
                ' With both BIRT and DEAT ranges on, a person is listed only when both dates are
                ' missing. With one range on, a person is listed when that date is missing.
                Dim boBoth As Boolean = boDate(0) AndAlso boDate(1)
                For idx = 0 To iAnzI - 1
                    If boBoth Then
                        If sDaI(1, idx) = sDat0 AndAlso sDaI(2, idx) = sDat0 Then
                            idN += 1
                            If idN = 1 Then oFiLog.WriteLine(lMs(43) & "  BIRT + DEAT     NAME" & vbCrLf & "-".PadRight(50, "-"c))
                            oFiLog.WriteLine(idN.ToString.PadLeft(iWidth) & ": " & sDaI(0, idx) & "  " & sDaI(5, idx))
                        End If
                    Else
                        If (boDate(0) AndAlso sDaI(1, idx) = sDat0) OrElse (boDate(1) AndAlso sDaI(2, idx) = sDat0) Then
                            idN += 1
                            If idN = 1 Then oFiLog.WriteLine(lMs(43) & IIf(boDate(0), "  BIRT", "") & IIf(boDate(1), "  DEAT", "") & "    NAME" & vbCrLf & "-".PadRight(50, "-"c))
                            oFiLog.WriteLine(idN.ToString.PadLeft(iWidth) & ": " & sDaI(0, idx) & "  " & sDaI(5, idx))
                        End If
                    End If
                Next
                oFiLog.WriteLine(vbCrLf & idN & " INDI " & lMs(44))
            End If

            If boDate(2) Then
                idN = 0
                Dim x As Int32 = 0
                sTxt = ""
                For idx = 0 To iAnzF - 1
                    ' Families without a marriage date, except those already listed as removed for
                    ' fewer than two members.
                    If sDaF(1, idx) = sDat0 AndAlso aDelFam2.BinarySearch(sDaF(0, idx)) < 0 Then
                        idN += 1
                        If idN = 1 Then oFiLog.WriteLine(vbCrLf & lMs(43) & "  MARR" & vbCrLf & "-".PadRight(70, "-"c))
                        x += 1
                        sTxt &= "  " & sDaF(0, idx)
                        If x = 10 Then
                            oFiLog.WriteLine(sTxt)
                            x = 0
                            sTxt = ""
                        End If
                    End If
                Next
                If sTxt.Length > 0 Then oFiLog.WriteLine(sTxt)
                oFiLog.WriteLine(vbCrLf & idN & " FAM " & lMs(44))
            End If
        End If
        ' boAddEliPart is only set in range mode, so BC runs skip this list.
        If boAddEliPart AndAlso aDelPart.Count > 0 Then
            oFiLog.WriteLine(vbCrLf & lMs(36) & vbCrLf & "-".PadRight(105, "-"c))
            For idx = 0 To aDelPart.Count - 1
                oFiLog.WriteLine((idx + 1).ToString.PadLeft(iWidth) & ": " & aDelPart(idx))
            Next
        End If
    End Sub

    Private Function FindRtyp() As Char
        '   Start new record
        '    Return Char
        aBuff.Clear()
        aBuff.Add(sFrst)
        If sFrst Like "0 @*@ INDI*" Then
            FindRtyp = "I"
        ElseIf sFrst Like "0 @*@ FAM*" Then
            FindRtyp = "F"
        ElseIf sFrst.StartsWith("0 TRLR") Then
            FindRtyp = "T"
        Else
            FindRtyp = "X"
        End If
    End Function

    ''' <summary>
    ''' Writes one line to the result file and counts it.
    ''' </summary>
    Private Sub GedAus(ByVal sTxt As String)
        oFiW.WriteLine(sTxt)
        iCntGedN += 1
    End Sub

    ''' <summary>
    ''' Writes the buffer and adds each line to iCntGedN for the closing line count.
    ''' </summary>
    Private Sub GedAus()
        If aBuff.Count <> 0 Then
            For idx As Integer = 0 To aBuff.Count - 1
                oFiW.WriteLine(aBuff(idx).ToString)
                iCntGedN += 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows the text on the status bar, then logs it without a leading colour mark. Errors from
    ''' the log writer are ignored.
    ''' </summary>
    Private Sub WriteOutLT(ByVal sTxt As String)
        WriteTss(sTxt)
        If sTxt Like "[?!|$]*" Then sTxt = sTxt.Substring(1)
        Try
            oFiLog.WriteLine(sTxt)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Logs a DATE that Base.Build1DatePre returned with boSort False, with the line number, record
    ''' id, event tag and name if found. The column header goes out before the first entry of a run,
    ''' since InitReadGed resets iLogD.
    ''' </summary>
    Private Sub WriteLogD(ByVal lin As Int32, ByVal sLvl As String, ByVal sTxt As String)
        Dim idx As Int32 = aBuff(0).ToString.IndexOf("@ "), sRef As String = "", sName As String = FindName()
        If iLogD = 0 Then oFiLog.WriteLine(vbCrLf & lMs(30) & vbCrLf & "-".PadRight(72, "-"c))
        If idx > 1 Then sRef = aBuff(0).ToString.Substring(2, idx - 1) & " -> "
        oFiLog.WriteLine(lin & ": " & sRef & sLvl & " -> " & sTxt & sName)
        iLogD += 1
    End Sub

    Private Function FindName() As String
        Dim s As String = ""
        For idx As Integer = 1 To Math.Min(10, iBuff - 1)  ' search for Name in next 10 lines
            If aBuff(idx).ToString.StartsWith("1 NAME ") Then
                s = "  [" & aBuff(idx).ToString.Substring(7) & "]"
                Exit For
            End If
        Next
        Return s
    End Function

#End Region

    ''' <summary>
    ''' The first character picks the style: "!" red and "?" highlight colour in the main label; "|"
    ''' red and "$" highlight in the second label, which replaces the first; anything else is plain.
    ''' The mark is removed and a space is put in front. "" only clears the labels.
    ''' </summary>
    Private Sub WriteTss(ByVal sTxt As String)
        tssLabel.Visible = True
        tssLabelB.Visible = False
        tssLabel.Text = ""
        tssLabel.ForeColor = SystemColors.ControlText
        tssLabelB.Text = ""
        tssLabelB.ForeColor = SystemColors.ControlText
        If sTxt.Length > 0 Then
            If sTxt.StartsWith("!") Then
                tssLabel.ForeColor = Color.Red
                tssLabel.Text = " " & sTxt.Remove(0, 1)
            ElseIf sTxt.StartsWith("?") Then
                tssLabel.ForeColor = SystemColors.Highlight
                tssLabel.Text = " " & sTxt.Remove(0, 1)
            ElseIf sTxt.StartsWith("|") Then            ' beendet den Ausdruck in einer Zeile
                tssLabel.Visible = False
                tssLabelB.Visible = True
                tssLabelB.ForeColor = Color.Red
                tssLabelB.Text = " " & sTxt.Remove(0, 1)
            ElseIf sTxt.StartsWith("$") Then            ' beendet den Ausdruck in einer Zeile
                tssLabel.Visible = False
                tssLabelB.Visible = True
                tssLabelB.ForeColor = SystemColors.Highlight
                tssLabelB.Text = " " & sTxt.Remove(0, 1)
            Else
                tssLabel.Text = " " & sTxt
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets every control text and the lMs table in German when boDe is true, English otherwise. %1
    ''' and %2 are the slots for the values passed with these texts to Base.InsDat. A leading "!"
    ''' makes WriteTss show the text in red.
    ''' </summary>
    Private Sub GetLngData(ByVal boDe As Boolean)
        If boDe Then
            Text = "GSP Spezial - " & sPgmName
            lblTitel.Text = "Löschen von INDI + FAM entsprechend Datum"
            tabBase.Text = " Basis Daten "
            tabExpl.Text = " Erklärung "
            lblExplain1.Text = "Programm löscht INDI und FAM Datensätze der ged-Datei, die außerhalb der angegebenen Datum Bereiche oder vor Christus liegen. Angepasst werden die FAMC, FAMS, HUSB, WIFE, CHIL, ASSO und _ASSO Referenzen. Familien mit < 2 Personen werden optional eliminiert."
            grpGedDatei.Text = "Verarbeitung der ged-Datei"
            lblGedNeu.Text = "Ergebnis-Datei - gespeichert unter:"
            grpDate.Text = "Eliminiere die Datensätze ..."
            rdbBereich.Text = "entsprechend Datum Bereich"
            rdbDelBC.Text = "mit Datum vor Christus (B.C. BC)"
            lblExplDate.Text = "Datensätze außerhalb der Bereiche werden gelöscht." & vbCrLf & "Datensätze ohne Datumwert werden nicht gelöscht."
            lblExplDateBC.Text = "Gelöscht werden alle INDI und FAM Datensätze," & vbCrLf & "die bei BIRT CHR DEAT BURI u/o MARR ein Datum" _
                & vbCrLf & "mit B.C. oder BC haben."
            lblDateForm.Text = "Je 2 Datumwerte angeben - Format: JJJJ.MM.TT"
            chkDelD_B.Text = "Lösche INDI wenn DEAT < BIRT (DATE nur JJJJ)"
            chkDelFam2.Text = "Lösche FAM Datensätze <2 Personen"
            chkListDelRec.Text = "Liste gelöschte Datensätze"
            chkListNoDateRec.Text = "Liste Datensätze ohne Datum"
            chkAddEliPart.Text = "zufügen eliminierte Partner mit Form ..."
            lblNameEliPart.Text = " Name:"
            lblDateEliPart.Text = "Datum:"
            cmbNameEliPart.Items.Clear()
            cmbNameEliPart.Items.AddRange(New Object() {"VN NN", "NN, VN"})
            cmbDateEliPart.Items.Clear()
            cmbDateEliPart.Items.AddRange(New Object() {"Original DATE", "TT.MM.JJJJ"})
            cmdNeu.Text = "&Neu"
            cmdClose.Text = "S&chließen"
            lblGenExpl24.Text = "Es erfolgt keine Prüfung der ged-Datei auf Struktur- oder Datenfehler! Hier helfen die " & Chr(34) & "GSP Analyse- und Validier-Programme" & Chr(34) & "."


            lMs(0) = "Lade eine ged-Datei + wähle Definitionen"
            lMs(1) = "Datendateien (*.ged)|*.ged"
            lMs(2) = "// ini-Datei von DelIndiFam, Version "
            lMs(3) = "Wegen fehlender Lizenz keine Ausgabe möglich"
            lMs(4) = "Programm Nachricht"
            lMs(5) = "Diese Version ist nicht mehr lauffähig." & vbCrLf & "Bitte besorgen Sie sich eine neue Version"
            lMs(6) = "Fehlernachricht in Modul [ %1 ] bei" & vbCrLf & Chr(34) & "%2" & Chr(34) & ":"
            lMs(7) = "Datei konnte nicht gespeichert werden."
            lMs(8) = "Info über Ausnahmefehler / Datei Fehler"
            lMs(9) = "! Aktion abgeprochen"
            lMs(10) = "Speicherplatz der ini-Datei"
            lMs(11) = "!%1-Datei nicht gefunden - bitte korrigieren !!"

            lMs(12) = "Erstellt am "
            lMs(13) = "Datensätze zur Prüfung gefunden: %1 INDI + %2 FAM"
            lMs(14) = "Basis: " & Chr(34)
            lMs(15) = Chr(34) & " vom "
            lMs(16) = "Ergebnisdatei: " & Chr(34)
            lMs(17) = ": Start lesen der ged-Datei"
            lMs(18) = "! keine Daten in ged-Datei gefunden"
            lMs(19) = "!Fehler in Definitionen - Korrigiere rote Felder/Wähle Checkbox"
            lMs(20) = "" & Chr(34) & "0 HEAD" & Chr(34) & " Zeile fehlt in ged-Datei"
            lMs(21) = "Zeilen gelesen - "
            lMs(22) = "Zeile Nr. %1: " & Chr(34) & "%2" & Chr(34) & " -> Ziffer + Tag fehlerhaft"
            lMs(23) = "modifiziert durch " & Chr(34) & "%1" & Chr(34) & " "
            lMs(24) = "aus Originaldatei " & Chr(34) & "%1" & Chr(34) & " vom: "
            lMs(25) = ": Abschluss der Konvertierung"
            lMs(26) = " - Zeilen gelesen aus Basis-Datei"
            lMs(27) = " - Zeilen geschrieben in Ergebnis-Datei"
            lMs(28) = "Gelöschte Datensätze:"
            lMs(29) = ""
            lMs(30) = "Zeile-Nr: @Datensatz@ -> DATE bemängelt  => DATE verwendet  [ggf. Name]"
            lMs(31) = "Datensätze gelöscht: %1 INDI, %2 FAM"
            lMs(32) = "Datensätze ohne Datum (nicht gelöscht):"
            lMs(33) = "Konvertierung abgeschlossen"
            lMs(34) = ": Start lesen + schreiben der ged-Dateien"
            lMs(35) = "nicht lizenziert"
            lMs(36) = "Eliminierte Partner von Kindern:" & vbCrLf & "###:  DS-Id  DATE       NAME" & "".PadRight(25) & "FAMS-Id (weitere)  Partner-Id  eingeschobener_Text"
            lMs(37) = "Davon FAM Datensätze <2 Personen:"
            lMs(38) = "Datensätze neu geschrieben: %1 INDI, %2 FAM"
            lMs(39) = " und geschrieben - "
            lMs(40) = ""
            lMs(41) = "DelIndiFam.pdf"
            lMs(42) = " nicht gefunden"
            lMs(43) = "### DS-Id ohne Datum für:  "
            lMs(44) = "Datensätze ohne Datum"
            lMs(45) = ""

        Else
            Text = "GSP Special - " & sPgmName
            lblTitel.Text = "Deletion of INDI + FAM Records according Date"
            tabBase.Text = " Base Data "
            tabExpl.Text = " Explanation "
            lblExplain1.Text = "Program deletes INDI and FAM records of the ged-file outside the defined Date ranges or before Christ. The FAMC, FAMS," _
                & " HUSB, WIFE, CHIL, ASSO and _ASSO references will be adjusted. Families with < 2 persons optionally will be eliminated."
            grpGedDatei.Text = "Processing the ged-file"
            lblGedNeu.Text = "Modified file - saved as:"
            grpDate.Text = "Eliminate the records ..."
            rdbBereich.Text = "according Date Range"
            rdbDelBC.Text = "with Date before Christ (B.C. BC)"
            lblExplDate.Text = "Records outside the ranges will be deleted." & vbCrLf & "Records without date value will not be deleted."
            lblExplDateBC.Text = "All INDI and FAM records are deleted," & vbCrLf & "which at BIRT CHR DEAT BURI a/o MARR has a date" _
                & vbCrLf & "with " & Chr(34) & "B.C." & Chr(34) & " or " & Chr(34) & "BC" & Chr(34) & "."
            lblDateForm.Text = "Enter 2 date values each - Format: YYYY.MM.DD"
            chkDelD_B.Text = "Delete INDI if DEAT < BIRT (DATE only YYYY)"
            chkDelFam2.Text = "Delete FAM records <2 persons"
            chkListDelRec.Text = "List deleted records"
            chkListNoDateRec.Text = "List records without date"
            chkAddEliPart.Text = "add eliminated partner with form ..."
            lblNameEliPart.Text = "Name:"
            lblDateEliPart.Text = "Date:"
            cmbNameEliPart.Items.Clear()
            cmbNameEliPart.Items.AddRange(New Object() {"GN SN", "SN, GN"})
            cmbDateEliPart.Items.Clear()
            cmbDateEliPart.Items.AddRange(New Object() {"Original DATE", "DD.MM.YYYY"})
            cmdNeu.Text = "&New"
            cmdClose.Text = "&Close"
            lblGenExpl24.Text = "No checking of syntax and data errors of the ged-file will be done! The " & Chr(34) & "GSP Analysis- and Validation-Programs" & Chr(34) & " will help you."

            lMs(0) = "Load the ged-file + select the definitions"
            lMs(1) = "Data file (*.ged)|*.ged"
            lMs(2) = "// ini-file of DelIndiFam, Version "
            lMs(3) = "Due to missing license output impossible"
            lMs(4) = "Program message"
            lMs(5) = "This version will no longer run." & vbCrLf & "Please look for a new version"
            lMs(6) = "Error message in module [ %1 ] for" & vbCrLf & Chr(34) & "%2" & Chr(34) & ":"
            lMs(7) = "File couldn't be stored."
            lMs(8) = "Info about exception error / File error"
            lMs(9) = "! Action aborted"
            lMs(10) = "Saving location of ini-file"
            lMs(11) = "!%1-file found - please correct"
            lMs(12) = "Created at "
            lMs(13) = "Records found for checking: %1 INDI + %2 FAM"
            lMs(14) = "Base: " & Chr(34)
            lMs(15) = Chr(34) & " from "
            lMs(16) = "Modified file: " & Chr(34)
            lMs(17) = ": Start reading the ged-file"
            lMs(18) = "! no data found in ged-file"
            lMs(19) = "!Error in Definitions - Correct red fields/Select Checkbox"
            lMs(20) = Chr(34) & "0 HEAD" & Chr(34) & " line missing -> file " & Chr(34)
            lMs(21) = "Lines read - "
            lMs(22) = "Line nbr. %1 " & Chr(34) & "%2" & Chr(34) & " -> digit + tag faulty"
            lMs(23) = "modified by " & Chr(34) & "%1" & Chr(34) & " "
            lMs(24) = "from original file " & Chr(34) & "%1" & Chr(34) & " dated: "
            lMs(25) = ": Conversion completed"
            lMs(26) = " - Lines read from base file"
            lMs(27) = " - Lines written in modified file"
            lMs(28) = "Deleted reords:"
            lMs(29) = "###: RecId"
            lMs(30) = "Line-nbr: @Record-Id@ -> DATE faulty  => DATE used  [i.a. Name]"
            lMs(31) = "Records deleted: %1 INDI, %2 FAM"
            lMs(32) = "Records without Date (not deleted):"
            lMs(33) = "Conversion completed"
            lMs(34) = ": Start reading + writing the ged-files"
            lMs(35) = "not licensed"
            lMs(36) = "Eliminated partner of children:" & vbCrLf & "###:  Rec-Id  DATE      NAME" & "".PadRight(25) & "FAMS-Id (further)  Partner-Id  inserted_Text"
            lMs(37) = "Thereof FAM records <2 persons:"
            lMs(38) = "Records new written: %1 INDI, %2 FAM"
            lMs(39) = " and written - "
            lMs(40) = ""
            lMs(41) = "DelIndiFam_e.pdf"
            lMs(42) = " not found"
            lMs(43) = "###: RecId without DATE for:  "
            lMs(44) = "Records without DATE"
            lMs(45) = ""
        End If
    End Sub

End Class
