''' <summary>
''' Tests the four outputs of the default fixture: F5 preview, F6 direct print, F7 PDF and F8 CSV.
''' The TestForm timer handles the windows each output opens. It keeps the document shown in the
''' report viewer in Viewed, then closes the viewer. It answers each save dialog with SaveAs.
''' </summary>
Public Class OutputTests

    <Fact>
    Public Sub PreviewShowsTheReportWithOneShadedLinePerRow()
        Using t As New TestForm()
            t.Press(Keys.F5)
            ' Preview sets the print type to 1. The PDF test expects 3.
            Assert.Equal(1, gintPrintType)
            Dim doc As DataDynamics.ActiveReports.Document.Document = t.Viewed
            Assert.NotNull(doc)
            Assert.Equal(1, doc.Pages.Count)
            ' There is one bookmark per row, shaped "(store)code\(name)". The NULL-named register
            ' shows a space.
            Assert.Equal({"(1)1\(本店レジ１)", "(1)2\(本店レジ２)", "(1)120\(本店催事)", "(2)1\(駅前レジ１)", "(2)7\( )"}, doc.Bookmarks.Select(Function(b) b.Text))
            Dim texts As String() = doc.Pages(0).Items.Select(Function(i) i.Text).ToArray()
            ' These are the only received date and time in the fixture, 20261216 and 930, as
            ' formatted on the page.
            Assert.Contains("2026/12/16", texts)
            Assert.Contains("09:30", texts)
            Assert.Contains("FrmREGMF_OUT", texts)
            Assert.Equal(2, doc.Pages(0).Items.Where(Function(i) i.Kind = "Fill").Count())
        End Using
    End Sub

    <Fact>
    Public Sub DirectPrintWritesThePages()
        Using t As New TestForm()
            ' The old print file is deleted so that the read below sees only this press's output.
            File.Delete(DataDynamics.ActiveReports.Document.Document.PrintFile)
            t.Press(Keys.F6)
            Dim strPrint As String = File.ReadAllText(DataDynamics.ActiveReports.Document.Document.PrintFile)
            Assert.Contains("本店レジ１", strPrint)
            Assert.Contains("駅前レジ１", strPrint)
            ' Direct printing opens no viewer, so nothing is captured.
            Assert.Null(t.Viewed)
        End Using
    End Sub

    <Fact>
    Public Sub PdfIsWrittenToTheChosenFile()
        Using t As New TestForm()
            ' A unique temporary name keeps runs from reading each other's files.
            t.SaveAs = Path.Combine(Path.GetTempPath(), "regmf_test_" & Guid.NewGuid().ToString("N") & ".PDF")
            t.Press(Keys.F7)
            Assert.Equal(3, gintPrintType)
            Assert.StartsWith("%PDF", File.ReadAllText(t.SaveAs))
        End Using
    End Sub

    <Fact>
    Public Sub CsvWritesHeaderTitleAndRowsAndExitSavesTheFolder()
        ' A fresh folder makes the remembered CSV folder checkable after the form closes.
        Dim strDir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "regmf_test_" & Guid.NewGuid().ToString("N"))).FullName
        Using t As New TestForm()
            t.SaveAs = Path.Combine(strDir, "out.csv")
            t.Press(Keys.F8)
            Dim lines As String() = File.ReadAllLines(t.SaveAs, Text.Encoding.GetEncoding("shift_jis"))
            Assert.Equal("レジ集配信マスター(REGMF)", lines(0))
            Assert.StartsWith(" TENPO,CD,NM,", lines(2))
            Assert.Equal(5, lines.Length - 3)
            Assert.StartsWith("1,1,本店レジ１,0, ,", lines(3))
            ' F1 closes the form. The settings file checked below is then expected to hold this
            ' folder and 担当者 000001.
            t.Press(Keys.F1)
            Assert.True(t.Form.IsDisposed)
        End Using
        Dim xml As XElement = XElement.Load(TestForm.SettingFile)
        Assert.Equal(strDir, xml.Element("XmlCSV_WRITE_PATHLast").Value)
        Assert.Equal("000001", xml.Element("Xml担当者").Value)
    End Sub

End Class
