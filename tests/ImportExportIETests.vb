Imports System.IO
Imports Xunit

Public Class ImportExportIETests

    ''A file in the form Internet Explorer exports its favorites, with a folder whose header line is no favorite.
    Private Const IE_EXPORT As String =
        "<!DOCTYPE NETSCAPE-Bookmark-file-1>" & vbLf &
        "<TITLE>Bookmarks</TITLE>" & vbLf &
        "<H1>Bookmarks</H1>" & vbLf &
        "<DL><p>" & vbLf &
        "    <DT><A HREF=""http://one.example/"" ADD_DATE=""1100000001"" LAST_VISIT=""1100000002"" LAST_MODIFIED=""1100000003"">First site</A>" & vbLf &
        "    <DT><H3 FOLDED ADD_DATE=""1200000000"">A folder</H3>" & vbLf &
        "    <DL><p>" & vbLf &
        "        <DT><A HREF=""http://two.example/page?a=1"" ADD_DATE=""1200000001"" LAST_VISIT=""1200000002"" LAST_MODIFIED=""1200000003"">Second site</A>" & vbLf &
        "    </DL><p>" & vbLf &
        "</DL><p>" & vbLf

    ''' <summary>
    ''' Path.GetTempFileName creates a unique empty file, so each test reads its own copy of the
    ''' text.
    ''' </summary>
    Private Function WriteTempFile(ByVal strText As String) As String
        Dim strPath As String = Path.GetTempFileName()
        File.WriteAllText(strPath, strText)
        Return strPath
    End Function

    Private Sub AssertRow(ByVal row As DataRow, ByVal ParamArray astrExpected() As String)
        ' The row's five columns are compared in this fixed order, so callers pass URL, the three
        ' date stamps, then the title.
        Assert.Equal(astrExpected, New String() {row("URL"), row("ADD_DATE"), row("LAST_VISIT"), row("LAST_MODIFIED"), row("TITLE")})
    End Sub

    <Fact>
    Public Sub LoadFavorites_ReadsEachFavoriteLineAndSkipsFoldersAndTheRest()
        Dim dtbFavorites As DataTable = New ImportExportIE().LoadFavorites(WriteTempFile(IE_EXPORT))

        ' Only the two anchor lines become rows: the doctype, title, heading, list markup and
        ' folder header yield none, while the favorite nested inside the folder still counts.
        Assert.Equal(2, dtbFavorites.Rows.Count)
        AssertRow(dtbFavorites.Rows(0), "http://one.example/", "1100000001", "1100000002", "1100000003", "First site")
        AssertRow(dtbFavorites.Rows(1), "http://two.example/page?a=1", "1200000001", "1200000002", "1200000003", "Second site")
    End Sub

    <Fact>
    Public Sub LoadFavorites_ThrowsWhenTheFileIsMissing()
        ' A random GUID name under the temp folder leaves no file at that path.
        Assert.Throws(Of FileNotFoundException)(Function() New ImportExportIE().LoadFavorites(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())))
    End Sub

    <Fact>
    Public Sub ExportFavorites_WritesBookmarksThatLoadBackWithTheGridEdit()
        Dim dtbFavorites As DataTable = New ImportExportIE().LoadFavorites(WriteTempFile(IE_EXPORT))
        ' Row 1 is the nested favorite, so the reload below shows the edited table, not the source
        ' file, is what gets written.
        dtbFavorites.Rows(1)("TITLE") = "Edited title"
        Dim strExportPath As String = Path.GetTempFileName()

        Dim ieExporter As New ImportExportIE
        Assert.Equal(True, ieExporter.ExportFavorites(dtbFavorites, strExportPath))

        ' The export starts with a version comment and its own doctype, which LoadFavorites must
        ' still accept when reading the file back.
        Assert.StartsWith("<!--Ver.01-->" & vbLf & "<!DOCTYPE Bookmark-file-1>", File.ReadAllText(strExportPath))
        Dim dtbReloaded As DataTable = New ImportExportIE().LoadFavorites(strExportPath)
        Assert.Equal(2, dtbReloaded.Rows.Count)
        For intRow As Integer = 0 To 1
            ' Every column of each row must survive the round trip unchanged and in the same row
            ' order.
            Assert.Equal(dtbFavorites.Rows(intRow).ItemArray, dtbReloaded.Rows(intRow).ItemArray)
        Next
        Assert.Equal("Edited title", dtbReloaded.Rows(1)("TITLE"))
    End Sub

    <Fact>
    Public Sub ExportFavorites_FailsWithErrorMessageWhenNothingWasImported()
        Dim ieExporter As New ImportExportIE

        ' A missing table must be reported through the False return value, since a thrown
        ' exception would fail this test.
        Assert.Equal(False, ieExporter.ExportFavorites(Nothing, Path.GetTempFileName()))
        Assert.StartsWith("ExportFavorites(): ", ieExporter.ErrorMessage)
    End Sub

End Class
