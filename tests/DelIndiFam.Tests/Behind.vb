Imports System.Reflection
Imports System.Text

''' <summary>
''' A DelIndiFam form brought, through its own members, to where its Load stands after the licence
''' check: the folders, ini name and language that Load sets before the check, then
''' Base.GetBaseSetting, InitFormData and TransIniData of the ini line. The check itself is not run.
''' </summary>
Friend Class Behind
    Implements IDisposable
    Private Const BF As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Friend ReadOnly Frm As New Global.DelIndiFam.DelIndiFam
    Friend ReadOnly Dir As String
    Friend ReadOnly Property IniDir As String
        Get
            Return Fld("sIniDir")
        End Get
    End Property

    ''' <summary>sDir is the test's folder; its subfolder GedcomSerPro is the user's settings folder.</summary>
    Sub New(sDir As String)
        Dir = sDir
        Dim Base As OFB_Base.OFB_Base = Global.DelIndiFam.DelIndiFam.Base
        Dim sAppDir As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)
        Dim sIniDir As String = "", sLngDir As String = "", boIniUsrDir As Boolean, sGedLng() As String = Fld("sGedLng")
        Dim sGedTxtEdit As String = "", sLogTxtEdit As String = "", sBaseDir As String = Fld("sBaseDir")
        Base.DefineDirs_Lng(sAppDir, Path.Combine(sDir, "GedcomSerPro"), "", "", sIniDir, sLngDir, boIniUsrDir, sGedLng, "g"c)
        SetFld("sAppDir", sAppDir) : SetFld("sIniDir", sIniDir) : SetFld("sLngDir", sLngDir) : SetFld("boIniUsrDir", boIniUsrDir)
        SetFld("sIniFile", sIniDir & Fld("sIniFiNa"))
        Run("GetLngData", sGedLng(0).IndexOf("-de.") > -1)
        Base.GetBaseSetting(sIniDir, sAppDir, sGedTxtEdit, sLogTxtEdit, sBaseDir, 0)
        SetFld("sGedTxtEdit", sGedTxtEdit) : SetFld("sLogTxtEdit", sLogTxtEdit) : SetFld("sBaseDir", sBaseDir)
        SetFld("sGedFiNaO", "") : SetFld("sGedFiNaN", "") : SetFld("sFiLog", "")
        Run("InitFormData")
        Run("TransIniData", Base.Get1LineIniFile(Fld("sIniFile"), sAppDir & Fld("sIniFiNa"), False))
    End Sub

    Function Fld(sName As String) As Object
        Return GetType(Global.DelIndiFam.DelIndiFam).GetField(sName, BF).GetValue(Frm)
    End Function

    Sub SetFld(sName As String, oValue As Object)
        GetType(Global.DelIndiFam.DelIndiFam).GetField(sName, BF).SetValue(Frm, oValue)
    End Sub

    Function Run(sName As String, ParamArray oArgs() As Object) As Object
        Return GetType(Global.DelIndiFam.DelIndiFam).GetMethod(sName, BF).Invoke(Frm, oArgs)
    End Function

    ''' <summary>A click on the form's button: its own handler runs.</summary>
    Sub Click(sHandler As String)
        Run(sHandler, Frm, EventArgs.Empty)
    End Sub

    ''' <summary>Writes the lines with CR LF into the test's folder; the result is the file's path.</summary>
    Function WriteGed(sName As String, sLines As IEnumerable(Of String), Optional enc As Encoding = Nothing) As String
        Dim sFile As String = Path.Combine(Dir, sName)
        File.WriteAllText(sFile, String.Concat(sLines.Select(Function(s) s & vbCrLf)), If(enc, New UTF8Encoding(False)))
        Return sFile
    End Function

    ''' <summary>A new form in a new folder, with sLines loaded as sName.</summary>
    Shared Function WithGed(sName As String, sLines As IEnumerable(Of String), Optional enc As Encoding = Nothing) As Behind
        Dim b As New Behind(NewDir())
        b.LoadGed(b.WriteGed(sName, sLines, enc))
        Return b
    End Function

    ''' <summary>What CmdGedLade_Click does when the user picks sFile in its dialog.</summary>
    Sub LoadGed(sFile As String)
        SetFld("sGedFiNaO", sFile)
        Frm.txtGedDatei.Text = sFile
        Run("GedFileInit")
    End Sub

    ''' <summary>Ticks the three event boxes and types the six bounds, then clicks Start.</summary>
    Sub StartRange(Optional sB As String = "1800.01.01-1999.12.31", Optional sD As String = "1800.01.01-2099.12.31", Optional sM As String = "1800.01.01-1999.12.31")
        For Each r In {(sB, Frm.chkBirt, Frm.txtDateBl, Frm.txtDateBh), (sD, Frm.chkDeat, Frm.txtDateDl, Frm.txtDateDh), (sM, Frm.chkMarr, Frm.txtDateMl, Frm.txtDateMh)}
            r.Item2.Checked = r.Item1 <> ""
            If r.Item1 <> "" Then r.Item3.Text = r.Item1.Split("-"c)(0) : r.Item4.Text = r.Item1.Split("-"c)(1)
        Next
        Click("CmdStart_Click")
    End Sub

    ReadOnly Property Result As String()
        Get
            Return File.ReadAllLines(Frm.lblGedFileNew.Text)
        End Get
    End Property

    ReadOnly Property Log As String
        Get
            Return File.ReadAllText(Fld("sFiLog"))
        End Get
    End Property

    ReadOnly Property Status As String
        Get
            Return Frm.tssLabel.Text & Frm.tssLabelB.Text
        End Get
    End Property

    Sub Dispose() Implements IDisposable.Dispose
        Frm.Dispose()
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
    End Sub
End Class

Friend Module Data
    Friend ReadOnly Tree() As String = {
        "0 HEAD", "1 SOUR TEST", "1 CHAR UTF-8",
        "0 @I1@ INDI", "1 NAME John /Smith/", "1 BIRT", "2 DATE 12 MAR 1850", "1 CHR", "2 DATE 20 MAR 1850", "1 DEAT", "2 DATE 1920", "1 FAMS @F1@",
        "0 @I2@ INDI", "1 NAME Mary /Brown/", "1 BIRT", "2 DATE 1700", "1 FAMS @F1@", "1 FAMS @F3@",
        "0 @I3@ INDI", "1 NAME Carl /Smith/", "1 BIRT", "2 DATE 1875", "1 FAMC @F1@", "1 FAMS @F2@", "1 ASSO @I2@", "2 RELA Friend",
        "0 @I4@ INDI", "1 NAME Anna /Meier/", "1 CHR", "2 DATE ABT 1880", "1 FAMS @F2@", "1 FAMS @F3@",
        "0 @I5@ INDI", "1 NAME Otto /Smith/", "1 FAMC @F2@",
        "0 @I6@ INDI", "1 NAME Paul /Early/", "1 BIRT", "2 DATE 1900", "1 DEAT", "2 DATE 1890", "1 EVEN", "2 _ASSO @I2@",
        "0 @I7@ INDI", "1 NAME Eva /Late/", "1 BIRT", "2 DATE 5 MAR 1900", "1 DEAT", "2 DATE 1 JAN 1900",
        "0 @F1@ FAM", "1 HUSB @I1@", "1 WIFE @I2@", "1 CHIL @I3@", "1 MARR", "2 DATE 1870",
        "0 @F2@ FAM", "1 HUSB @I3@", "1 WIFE @I4@", "1 CHIL @I5@", "1 MARR", "2 DATE 1650",
        "0 @F3@ FAM", "1 HUSB @I2@", "1 WIFE @I4@",
        "0 TRLR"}

    ''' <summary>
    ''' The lines without the records of sIds and without every line that points at one of them,
    ''' together with its deeper lines: what the result must hold of them.
    ''' </summary>
    Friend Function Without(sLines() As String, ParamArray sIds() As String) As String()
        Dim lOut As New List(Of String), iSkip As Integer = 9
        For Each s As String In sLines
            Dim lvl As Integer = CInt(s.Substring(0, 1))
            If lvl <= iSkip Then iSkip = 9
            If iSkip = 9 AndAlso sIds.Any(Function(x) s.Contains(x)) Then iSkip = lvl
            If iSkip = 9 Then lOut.Add(s)
        Next
        Return lOut.ToArray()
    End Function

    ''' <summary>The result without the two lines added to its header, which must be there.</summary>
    Friend Function WithoutAddedHeader(sResult() As String) As String()
        Dim idx As Integer = Array.FindIndex(sResult, Function(s) s.StartsWith("1 NOTE modifiziert durch "))
        Assert.StartsWith("2 CONT aus Originaldatei ", sResult(idx + 1))
        Return sResult.Take(idx).Concat(sResult.Skip(idx + 2)).ToArray()
    End Function

    ''' <summary>A new folder with capitals in its name, as Linux keeps them.</summary>
    Friend Function NewDir() As String
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "DelIndiFam Test " & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(sDir)
        Return sDir
    End Function
End Module
