Imports EMReport_Tool

''' <summary>001's page-layout tab (ページレイアウト).</summary>
Public Class ToolPageTests

    <Fact>
    Public Sub PageTabShowsTheStoredPage()
        Using f As frmTool = OpenPageTab(2)
            Assert.Equal("Monthly", f.txtPg2_PageTitle.Text)
            Assert.True(f.ckPg2_Effective.Checked AndAlso f.ckPg2_AutomaticPrint.Checked AndAlso f.ckPg2_PointIDVisible.Checked)
            Assert.True(f.opPg2_ReportTypeM.Checked)
            Assert.Equal({2, 3, 0, 0}, {f.cmbPg2_Line1.SelectedIndex, f.cmbPg2_Line2.SelectedIndex, f.cmbPg2_Line3.SelectedIndex, f.cmbPg2_Line4.SelectedIndex})
            Assert.Equal({"Month.xlsx", "月報"}, {f.txtPg2_TemplatFileName.Text, f.txtPageSheetName.Text})
            Assert.Equal({6D, 7D, 40D, 8D}, {f.numPg2_DataRow.Value, f.numPg2_DataCol.Value, f.numPg2_StatisticsDataRow.Value, f.numPg2_StatisticsDataCol.Value})
            Assert.Equal({"1", "3"}, GridColumn(f, 0))
            Assert.Equal({"Tag1", "Const1"}, GridColumn(f, 1))
            Assert.Equal({"kWh", "m3"}, GridColumn(f, 5))
            Assert.Equal({"3", "0"}, GridColumn(f, 8))
            Assert.Equal({"-2", "1"}, GridColumn(f, 11))
            Assert.Equal({Nothing, "10"}, GridColumn(f, 9))
        End Using
    End Sub

    <Fact>
    Public Sub SavedPageReadsBackAsEdited()
        Using f As frmTool = OpenPageTab(2)
            f.txtPg2_PageTitle.Text = "Edited"
            Click(f, "txtPg2_PageTitle_Validated")
            f.opPg2_ReportTypeY.Checked = True
            f.cmbPg2_Line4.SelectedIndex = 1
            Assert.Equal(0, CallPrivate(f, "mTabPage2_Save", 2))
        End Using
        Dim oPages As New clsPages()
        Assert.Equal(0, oPages.GetPages())
        With oPages.Page(1)
            Assert.Equal({"Edited", "2", "1", "月報", "2"}, {.PageTitle, CStr(.ReportType), .FuncName4, .PageSheetName, CStr(.PointCount)})
            Assert.Equal({1, 3}, .PointData.Select(Function(p) p.No).ToArray())
            Assert.Equal({"3", "0"}, .PointData.Select(Function(p) p.Calculate).ToArray())
        End With
    End Sub
End Class
