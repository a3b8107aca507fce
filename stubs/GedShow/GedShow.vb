' Stand-in for the author's viewer GedShow.exe, which the right click on the Edit buttons starts:
' a plain window that shows, read-only, the file named by its argument.
Imports System.IO

Public Class GedShow
    Inherits Form

    Public Shared Sub Main(sArgs() As String)
        Dim sFile As String = If(sArgs.Length > 0, sArgs(0).Trim(Chr(34)), "")
        Dim txtShow As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False,
            .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9),
            .Text = If(File.Exists(sFile), File.ReadAllText(sFile), sFile & " ?")}
        Dim frmShow As New GedShow With {.Text = "GedShow - " & sFile, .Size = New Size(800, 600)}
        frmShow.Controls.Add(txtShow)
        Application.Run(frmShow)
    End Sub
End Class
