Imports EMReport

''' <summary>
''' Each test writes its own PageLayout.INI into BinDir and ships logger.ini from 003_EMReport
''' before the form is created, so the form reads those files when it is shown.
''' </summary>
Public Class EMReportTests

    <Fact>
    Public Sub PageListShowsTheEnabledPagesOfThePageSectionInShiftJis()
        ' Pages 1 and 3 carry 1 in their second field and page 2 carries 0, and lines in [COMMON]
        ' and [OTHER] also carry 1, so the expected titles show that only enabled lines under
        ' [PAGE] are listed.
        File.WriteAllLines(Path.Combine(BinDir, "PageLayout.INI"), {
            "[COMMON]", "page=9,1,0,0,BeforePage,0,0",
            "[PAGE]", "page=1,1,0,0,電力日報1,0,0", "", "PAGE=2,0,0,0,Off2,0,1", "page=3,1,0,0,年報3,0,2",
            "[OTHER]", "page=4,1,0,0,After4,0,0"}, Text.Encoding.GetEncoding("Shift_JIS"))
        ShipData("003_EMReport", "logger.ini")
        Using f As New frmEMReport()
            f.Show()
            Assert.Equal({"電力日報1", "年報3"}, f.ucRepSel.poReportPageAll.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ページタイトル"))).ToArray())
            ' The grid shows only 電力日報1 of the two table rows.
            Assert.Equal({"電力日報1"}, f.ucRepSel.grPage.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(DirectCast(r.DataBoundItem, DataRowView)("ページタイトル"))).ToArray())
        End Using
    End Sub
End Class
