''' <summary>The rules the jobs rest on.</summary>
Public Class RuleTests

    <Fact>
    Public Sub RangesTakeTheirBoundsAndStandInDatesAndOnlyTickedRangesCount()
        Dim sTree() As String = {"0 HEAD",
            "0 @I1@ INDI", "1 BIRT", "2 DATE 1 JAN 1800", "0 @I2@ INDI", "1 BIRT", "2 DATE 31 DEC 1999",
            "0 @I3@ INDI", "1 CHR", "2 DATE 1700", "0 @I4@ INDI", "1 BIRT", "2 DATE 1850", "1 CHR", "2 DATE 1700",
            "0 @I5@ INDI", "1 BURI", "2 DATE 2200",
            "0 @F1@ FAM", "1 HUSB @I1@", "1 WIFE @I2@", "1 MARR", "2 DATE 1600", "0 TRLR"}
        Using b As Behind = Behind.WithGed("Rules.ged", sTree)
            b.StartRange(sM:="")
            ' a CHR date stands in for a missing BIRT date, a BURI date for a missing DEAT date
            Assert.Equal(Without(sTree, "@I3@", "@I5@"), WithoutAddedHeader(b.Result))
        End Using
    End Sub
End Class
