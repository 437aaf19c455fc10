Imports System.IO.Compression
Imports EMReport_Tool

''' <summary>001's system-settings tab (システム設定) and its templates, checked through the Excel stand-in.</summary>
Public Class ToolSettingsTests
    ''' <summary>
    ''' The settings save writes this file, and comparing its bytes shows when nothing was written.
    ''' </summary>
    Private ReadOnly mLoggerIni As String = Path.Combine(BinDir, "logger.ini")

    ''' <summary>An .xlsx workbook holding empty sheets of the given names, in order.</summary>
    Private Shared Sub WriteWorkbook(ByVal workbookPath As String, ByVal ParamArray sheets() As String)
        ' The base that every OOXML namespace URI in the parts below is appended to.
        Dim ns As String = "http://schemas.openxmlformats.org/"
        ' These are the fewest parts a workbook needs: content types, the package relationship,
        ' the sheet list and its relationships. Select's zero-based index gives sheet i the
        ' sheetId and rId i+1.
        Dim parts As New Dictionary(Of String, String) From {
            {"[Content_Types].xml", "<Types xmlns=""" & ns & "package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/></Types>"},
            {"_rels/.rels", "<Relationships xmlns=""" & ns & "package/2006/relationships""><Relationship Id=""rId1"" Type=""" & ns & "officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"},
            {"xl/workbook.xml", "<workbook xmlns=""" & ns & "spreadsheetml/2006/main"" xmlns:r=""" & ns & "officeDocument/2006/relationships""><sheets>" &
                String.Concat(sheets.Select(Function(s, i) "<sheet name=""" & s & """ sheetId=""" & (i + 1) & """ r:id=""rId" & (i + 1) & """/>")) & "</sheets></workbook>"},
            {"xl/_rels/workbook.xml.rels", "<Relationships xmlns=""" & ns & "package/2006/relationships"">" &
                String.Concat(sheets.Select(Function(s, i) "<Relationship Id=""rId" & (i + 1) & """ Type=""" & ns & "officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet" & (i + 1) & ".xml""/>")) & "</Relationships>"}}
        For i As Integer = 1 To sheets.Length
            ' Each sheet part is empty, because a sheet's name lives only in workbook.xml.
            parts.Add("xl/worksheets/sheet" & i & ".xml", "<worksheet xmlns=""" & ns & "spreadsheetml/2006/main""><sheetData/></worksheet>")
        Next
        ' The old workbook is deleted first, because ZipFile.Open in Create mode fails on an
        ' existing file.
        File.Delete(workbookPath)
        Using zip As ZipArchive = ZipFile.Open(workbookPath, ZipArchiveMode.Create)
            For Each part In parts
                ' Each entry stream is closed before the next entry is created, because ZipArchive
                ' in Create mode allows only one open entry.
                Using w As New StreamWriter(zip.CreateEntry(part.Key).Open())
                    w.Write(part.Value)
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheChangedSettings()
        Using f As frmTool = OpenTool()
            ' Indexes 7 and 30 read back as 0730, so the hour and minute lists start at 0.
            f.cmbPg1_TimeHour.SelectedIndex = 7
            f.cmbPg1_TimeMinutes.SelectedIndex = 30
            ' Index 2 reads back as EndMonth 3.
            f.cmbPg1_DeadlineMonth.SelectedIndex = 2
            f.opPg1_BeginningTime0.Checked = True
            f.txtPg1_OutPutFolder.Text = "Reports"
            Using answers As New MessageBoxAnswers(DialogResult.OK)
                Click(f, "btnPg1_Save_Click")
                Assert.Equal({"システム設定を保存します。" & vbNewLine & "よろしいですか？"}, answers.Texts)
            End Using
        End Using
        ' A fresh clsLogger reads logger.ini again, so the check covers the written file.
        Dim oLogger As New clsLogger()
        Assert.Equal(0, oLogger.GetValues())
        Assert.Equal({"0730", "3", "0", "Reports", "Day_Template.xlsx"},
                     {oLogger.OutputTime, CStr(oLogger.EndMonth), CStr(oLogger.OffSet), oLogger.ReportOutput, oLogger.DayTemplate})
    End Sub

    <Fact>
    Public Sub TemplateWithoutItsSheetAsksBeforeTheSave()
        Dim sWarning As String = "日報のテンプレートにシート名「日報」がありません。" & vbNewLine & "正常に動作しない可能性があります。" & vbNewLine & "登録を続けますか？"
        Using f As frmTool = OpenTool()
            Dim before As Byte() = File.ReadAllBytes(mLoggerIni)
            f.cmbPg1_TimeHour.SelectedIndex = 7
            ' Month_Template.xlsx has no sheet named 日報, which raises the warning.
            f.txtPg1_TempDay.Text = "Month_Template.xlsx"
            ' No stops the save, so logger.ini stays byte for byte as it was.
            Using answers As New MessageBoxAnswers(DialogResult.No)
                Click(f, "btnPg1_Save_Click")
                Assert.Equal({sWarning}, answers.Texts)
            End Using
            Assert.Equal(before, File.ReadAllBytes(mLoggerIni))
            ' Yes carries on through the other checks to the save.
            Using answers As New MessageBoxAnswers(DialogResult.Yes, DialogResult.OK)
                Click(f, "btnPg1_Save_Click")
                ' Yes leads on to the ordinary save question, which OK confirms.
                Assert.Equal({sWarning, "システム設定を保存します。" & vbNewLine & "よろしいですか？"}, answers.Texts)
            End Using
        End Using
        Dim oLogger As New clsLogger()
        Assert.Equal(0, oLogger.GetValues())
        Assert.Equal("Month_Template.xlsx", oLogger.DayTemplate)
    End Sub

    <Fact>
    Public Sub HiddenTagNameStaysHiddenWhenTheTagTabIsEnteredAgain()
        Using f As frmTool = OpenTagTab()
            f.rdoTagNonShow.Checked = True
            Assert.False(f.gridPg3_NewPointList.Columns("TagName").Visible)
            ' Entering the tab again must not reset the column's visibility.
            ShowTagTab(f)
            Assert.False(f.gridPg3_NewPointList.Columns("TagName").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub EditButtonOpensTheTemplateOnItsSheet()
        Dim sLog As String = Path.Combine(BinDir, "Excel.log")
        Using f As frmTool = OpenTool()
            ' 日報 is the second of three sheets, so opening the workbook on its first sheet would
            ' not match the log.
            WriteWorkbook(Path.Combine(BinDir, "Day_Template.xlsx"), "表紙", "日報", "メモ")
            ' Excel.log is deleted so that the read below holds only this click's record.
            File.Delete(sLog)
            Click(f, "btnPg1_Edit1_Click")
        End Using
        ' The log holds the workbook path, a tab, and the sheet the workbook was opened on.
        Assert.Equal(Path.Combine(BinDir, "Day_Template.xlsx") & vbTab & "日報", File.ReadAllText(sLog).Trim())
    End Sub
End Class
