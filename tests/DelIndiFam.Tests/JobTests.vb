Imports System.Text

''' <summary>One test a job of the form, through its own handlers, behind the licence check.</summary>
Public Class JobTests

    <Fact>
    Public Sub DateRangesDeleteRecordsAndTheirReferences()
        Using b As Behind = Behind.WithGed("Tree.ged", Tree)
            ' With the default bounds @I2@ (born 1700) and @F2@ (married 1650) fall outside their
            ' ranges, while @I5@ and @F3@, with no date at all, are kept.
            b.StartRange()
            b.StartRange()      ' a second run on the same form starts clean
            ' The new file lies beside the input, named from "Tree.ged" in lower case with "_dif"
            ' added.
            Assert.Equal(Path.Combine(b.Dir, "tree_dif.ged"), b.Frm.lblGedFileNew.Text)
            ' Without also drops each line that points at the two, with its deeper lines: "1 WIFE
            ' @I2@" in @F1@, "1 HUSB @I2@" in @F3@, "1 ASSO @I2@" with its "2 RELA", "2 _ASSO
            ' @I2@" under @I6@'s EVEN, and the FAMS lines for @F2@.
            Assert.Equal(Without(Tree, "@I2@", "@F2@"), WithoutAddedHeader(b.Result))
            Assert.Contains("Datensätze gelöscht: 1 INDI, 1 FAM", b.Log)
            ' Of the 7 INDI and 3 FAM records one of each goes, so 6 and 2 are written.
            Assert.Contains("Datensätze neu geschrieben: 6 INDI, 2 FAM", b.Log)
        End Using
    End Sub

    <Fact>
    Public Sub BcModeDeletesRecordsWithBcDates()
        ' @I1@ to @I4@ and @F1@ each carry one BC date, in a different event and in either
        ' spelling, B.C. or BC; @I5@ and @F2@ have none.
        Dim sBc() As String = {"0 HEAD",
            "0 @I1@ INDI", "1 BIRT", "2 DATE 50 B.C.", "0 @I2@ INDI", "1 BIRT", "2 DATE 1850", "1 CHR", "2 DATE 100 BC",
            "0 @I3@ INDI", "1 DEAT", "2 DATE 20 B.C.", "0 @I4@ INDI", "1 DEAT", "2 DATE 1900", "1 BURI", "2 DATE 10 BC",
            "0 @I5@ INDI", "1 BIRT", "2 DATE 1850", "1 FAMS @F2@", "1 FAMS @F1@",
            "0 @F1@ FAM", "1 HUSB @I5@", "1 MARR", "2 DATE 30 B.C.", "0 @F2@ FAM", "1 HUSB @I5@", "1 MARR", "2 DATE 1870", "0 TRLR"}
        Using b As Behind = Behind.WithGed("Bc.ged", sBc)
            b.Frm.rdbDelBC.Checked = True
            ' Only the birth box is ticked, yet the expected result also loses the records whose
            ' BC date sits in DEAT, BURI or MARR.
            b.Frm.chkBirt.Checked = True
            b.Click("CmdStart_Click")
            Assert.Equal(Without(sBc, "@I1@", "@I2@", "@I3@", "@I4@", "@F1@"), WithoutAddedHeader(b.Result))
        End Using
    End Sub

    <Fact>
    Public Sub FamiliesWithFewerThanTwoPersonsAreDeleted()
        Using b As Behind = Behind.WithGed("Tree.ged", Tree)
            ' Once @I2@ goes, @F3@ keeps only @I4@, while @F1@ keeps @I1@ and the child @I3@, so
            ' only @F3@ is expected to go as too small.
            b.Frm.chkDelFam2.Checked = True
            b.Frm.chkListDelRec.Checked = True
            b.StartRange()
            Assert.Equal(Without(Tree, "@I2@", "@F2@", "@F3@"), WithoutAddedHeader(b.Result))
            Assert.Contains("Davon FAM Datensätze <2 Personen:" & vbCrLf & "  @F3@", b.Log)
        End Using
    End Sub

    <Fact>
    Public Sub DeathBeforeBirthDeletesThePerson()
        Using b As Behind = Behind.WithGed("Tree.ged", Tree)
            ' @I6@ was born in 1900 and died in 1890.
            b.Frm.chkDelD_B.Checked = True
            b.StartRange()
            ' @I7@ died in the year of birth, only the years count
            Assert.Equal(Without(Tree, "@I2@", "@F2@", "@I6@"), WithoutAddedHeader(b.Result))
        End Using
    End Sub

    <Fact>
    Public Sub PartnerNoteNamesTheEliminatedPartner()
        ' Index 0 of both lists gives the given name before the surname and keeps the ABT of
        ' @I4@'s CHR date; index 1 gives "surname, given name" and the bare year.
        For Each c In {(0, "1 NOTE oo 1650 Anna Meier, * ABT 1880"), (1, "1 NOTE oo 1650 Meier, Anna, * 1880")}
            Using b As Behind = Behind.WithGed("Tree.ged", Tree)
                b.Frm.chkAddEliPart.Checked = True
                b.Frm.cmbNameEliPart.SelectedIndex = c.Item1
                b.Frm.cmbDateEliPart.SelectedIndex = c.Item1
                b.StartRange()
                Dim sExp As List(Of String) = Without(Tree, "@I2@", "@F2@").ToList()
                ' The one expected note is the last line of @I3@'s record, which stands just
                ' before @I4@'s: it names @I4@, the wife in the deleted @F2@, with that family's
                ' marriage year.
                sExp.Insert(sExp.IndexOf("0 @I4@ INDI"), c.Item2)
                Assert.Equal(sExp, WithoutAddedHeader(b.Result))
                ' @I3@'s BIRT 1875 shows in the sortable form YYYY.MM.DD, with 00 for the missing
                ' month and day.
                Assert.Contains("@I3@ *1875.00.00  Carl /Smith/                    @F2@          @I4@  oo 1650", b.Log)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub LogListsDeletedRecordsAndRecordsWithoutDate()
        Using b As Behind = Behind.WithGed("Tree.ged", Tree)
            b.Frm.chkListDelRec.Checked = True
            b.Frm.chkListNoDateRec.Checked = True
            b.StartRange()
            Dim sLog As String = b.Log
            Assert.Contains("Gelöschte Datensätze:" & vbCrLf & "    BIRT    DEAT    NAME", sLog)
            ' A missing DEAT date is listed as 0000.00.00.
            Assert.Contains("1: @I2@  1700.00.00  0000.00.00  Mary /Brown/", sLog)
            Assert.Contains("1: @F2@  1650.00.00" & vbCrLf, sLog)
            ' @I5@ and @F3@ are the only records of the tree with no date; each list ends with an
            ' empty line and then its count.
            Assert.Contains("1: @I5@  Otto /Smith/" & vbCrLf & vbCrLf & "1 INDI Datensätze ohne Datum", sLog)
            Assert.Contains("  @F3@" & vbCrLf & vbCrLf & "1 FAM Datensätze ohne Datum", sLog)
        End Using
    End Sub

    <Fact>
    Public Sub BadInputStopsTheRunAndFaultyDatesAreLogged()
        For Each c In {(New String() {}, "keine Daten in ged-Datei gefunden"), ({"1 HEAD"}, Chr(34) & "0 HEAD" & Chr(34) & " Zeile fehlt"),
                       ({"0 HEAD", "0 @I1@ INDI", "1 name x"}, "Zeile Nr. 3: " & Chr(34) & "1 name x" & Chr(34) & " -> Ziffer + Tag fehlerhaft")}
            Using b As Behind = Behind.WithGed("Bad.ged", c.Item1)
                b.StartRange()
                Assert.Contains(c.Item2, b.Status)
                Assert.Contains(c.Item2, b.Log)
                Assert.False(File.Exists(b.Frm.lblGedFileNew.Text))
            End Using
        Next
        ' 12.03.1850 is not in GEDCOM form: split at the dots it reads as day 12, month 3 and year
        ' 1850, which gives 1850.03.12.
        Using b As Behind = Behind.WithGed("Tree.ged", Tree.Select(Function(s) s.Replace("12 MAR 1850", "12.03.1850")))
            b.StartRange()
            ' 7 is the DATE line's number in the file, after HEAD, SOUR, CHAR, the INDI line, NAME
            ' and BIRT; the date is only logged, and the record, born 1850, stays.
            Assert.Contains(vbLf & "7: @I1@ -> 1 BIRT -> 2 DATE 12.03.1850 => Sort: 1850.03.12  [John /Smith/]", b.Log)
            Assert.Contains("0 @I1@ INDI", b.Result)
        End Using
    End Sub

    <Fact>
    Public Sub StartChecksTheDefinitions()
        Using b As Behind = Behind.WithGed("Tree.ged", Tree)
            ' With no box ticked, nothing is defined.
            b.StartRange("", "", "")
            Assert.Contains("Fehler in Definitionen", b.Status)
            ' The low birth bound 1800 lacks month and day; the other two ranges keep their
            ' defaults.
            b.StartRange("1800-1999.12.31")
            Assert.Contains("Fehler in Definitionen", b.Status)
            b.Frm.txtDateBl.Text = "1800.01.01"
            b.Frm.txtDateBh.Text = ""       ' a bound cleared while its box is ticked
            b.Click("CmdStart_Click")
            Assert.Contains("Fehler in Definitionen", b.Status)
            Assert.False(File.Exists(b.Frm.lblGedFileNew.Text))
            Assert.False(File.Exists(b.Fld("sFiLog")))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsAreSavedRestoredAndNewEmptiesTheForm()
        Using b As Behind = Behind.WithGed("Tree.ged", Tree)
            ' An empty marriage range unticks its box and leaves its bounds as they are, here
            ' empty.
            b.StartRange("1801.01.01-1901.01.01", "1802.01.01-1902.01.01", "")
            b.Frm.chkListDelRec.Checked = True
            b.Frm.chkDelFam2.Checked = True
            b.Frm.chkAddEliPart.Checked = True
            b.Frm.cmbNameEliPart.SelectedIndex = 1
            b.Frm.rdbDelBC.Checked = True
            b.Run("WriteIniFile")
            ' A second form on the same folder runs Load's steps again and so reads back the ini
            ' file the first one wrote.
            Using r As New Behind(b.Dir)
                Dim f As Global.DelIndiFam.DelIndiFam = r.Frm
                Assert.Equal(b.Fld("sGedFiNaO"), r.Fld("sGedFiNaO"))
                Assert.Equal(Path.Combine(b.Dir, "tree_dif.ged"), f.lblGedFileNew.Text)
                Assert.Equal({"1801.01.01", "1901.01.01", "1802.01.01", "1902.01.01", "", ""}, {f.txtDateBl.Text, f.txtDateBh.Text, f.txtDateDl.Text, f.txtDateDh.Text, f.txtDateMl.Text, f.txtDateMh.Text})
                ' cmbDateEliPart was never changed, so it comes back as 0.
                Assert.Equal({True, True, False, True, False, True, True, 1, 0, False, True},
                             {f.chkBirt.Checked, f.chkDeat.Checked, f.chkMarr.Checked, f.chkListDelRec.Checked, f.chkListNoDateRec.Checked, f.chkDelFam2.Checked,
                              f.chkAddEliPart.Checked, f.cmbNameEliPart.SelectedIndex, f.cmbDateEliPart.SelectedIndex, f.rdbBereich.Checked, f.rdbDelBC.Checked})
                r.Click("CmdNeu_Click")
                Assert.Equal("", f.txtGedDatei.Text & f.lblGedFileNew.Text & f.txtDateBl.Text & f.txtDateDh.Text)
                Assert.False(f.chkBirt.Checked OrElse f.chkDeat.Checked OrElse f.chkDelFam2.Checked OrElse f.chkAddEliPart.Checked OrElse f.rdbDelBC.Checked)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LanguageIsGermanUnlessAnEnglishFileIsInTheSettingsFolder()
        ' A new folder holds no g*.lng file, so sGedLng(0) keeps the form's own value and the
        ' texts are German.
        Using b As New Behind(NewDir())
            Assert.Equal("GSP Spezial - DelIndiFam", b.Frm.Text)
            ' The empty file counts only by its name: DefineDirs_Lng takes the first g*.lng name
            ' in the settings folder, and "ged-en.lng" holds no "-de.", so GetLngData is passed
            ' False.
            File.WriteAllText(Path.Combine(b.IniDir, "ged-en.lng"), "")
            Using e As New Behind(b.Dir)
                Assert.Equal("GSP Special - DelIndiFam", e.Frm.Text)
                Assert.Equal("&Close", e.Frm.cmdClose.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub EachEncodingComesOutInItsOwn()
        Dim sRec As String = String.Join(vbCrLf, {"0 @I9@ INDI", "1 NAME Jürgen /Müller/", "1 BIRT", "2 PLAC Köln", "0 TRLR"}) & vbCrLf
        For Each enc As Encoding In {Encoding.GetEncoding(1252), New UTF8Encoding(False)}
            ' The record with umlauts goes before the closing TRLR and brings its own; the header
            ' says CHAR UTF-8 in both runs, so the output must follow the file's bytes, not that
            ' line.
            Using b As Behind = Behind.WithGed("Umlaut.ged", Tree.Take(Tree.Length - 1).Concat(sRec.TrimEnd().Split({vbCrLf}, StringSplitOptions.None)), enc)
                b.StartRange()
                Dim bRes() As Byte = File.ReadAllBytes(b.Frm.lblGedFileNew.Text), bRec() As Byte = enc.GetBytes(sRec)
                ' The record, with its CR LF ends, must appear byte for byte, in the input's
                ' encoding, somewhere in the result; @I9@ has no date, so it is kept.
                Assert.True(Enumerable.Range(0, bRes.Length - bRec.Length + 1).Any(Function(i) bRes.Skip(i).Take(bRec.Length).SequenceEqual(bRec)))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub EditButtonsHandTheFilesToTheEditor()
        Dim sDir As String = NewDir(), sEditor As String = Path.Combine(sDir, "editor.sh"), sGot As String = Path.Combine(sDir, "got.txt")
        ' The script appends its first argument to got.txt, one line per call.
        File.WriteAllText(sEditor, "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & sGot & "'" & vbLf)
        Process.Start("chmod", "+x """ & sEditor & """").WaitForExit()
        Directory.CreateDirectory(Path.Combine(sDir, "GedcomSerPro"))
        ' BaseSetting.ini names the script as both the ged and the log editor; the empty third
        ' field leaves sBaseDir as it was.
        File.WriteAllText(Path.Combine(sDir, "GedcomSerPro", "BaseSetting.ini"), sEditor & "¤" & sEditor & "¤")
        Using b As New Behind(sDir)
            Dim sGed As String = b.WriteGed("Tree.ged", Tree)
            b.LoadGed(sGed)
            b.StartRange()
            Dim sHandler() As String = {"CmdEditGed_Click", "CmdEditTxtN_Click", "CmdEditLog_Click"}
            For n As Integer = 1 To 3
                b.Click(sHandler(n - 1))
                ' the editor runs on its own: wait for its line
                For i As Integer = 1 To 100
                    ' At most 100 waits of 50 ms, 5 seconds in all, for the n-th line.
                    If File.Exists(sGot) AndAlso File.ReadAllLines(sGot).Length = n Then Exit For
                    Threading.Thread.Sleep(50)
                Next
            Next
            ' The folder name holds spaces, and EditFile quotes the path, so each path arrives as
            ' one argument: the input, then the new file and its log, both named from the input.
            Assert.Equal({sGed, Path.Combine(sDir, "tree_dif.ged"), Path.Combine(sDir, "tree_dif.log")}, File.ReadAllLines(sGot))
        End Using
    End Sub
End Class
