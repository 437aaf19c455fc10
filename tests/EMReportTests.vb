Imports EMReport

Public Class EMReportTests

    <Fact>
    Public Sub PageFileListsOnlyEnabledPagesOfThePageSection()
        File.WriteAllLines(Path.Combine(BinDir, "PageLayout.INI"), {
            "[COMMON]", "page=9,1,0,0,BeforePage,0,0",
            "[PAGE]", "page=1,1,0,0,Day1,0,0", "", "PAGE=2,0,0,0,Off2,0,1", "page=3,1,0,0,Year3,0,2",
            "[OTHER]", "page=4,1,0,0,After4,0,0"})
        Using uc As New ucReportSelect()
            Dim table As DataTable = uc.dsReportSelect.Tables("ReportPage")
            Dim reader As New csEMR_PageLayout(table)
            Assert.Equal({"Day1", "Year3"}, table.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ページタイトル"))).ToArray())
            Assert.Equal({0.0, 2.0}, table.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r("レポートタイプ"))).ToArray())
        End Using
    End Sub
End Class
