''' <summary>
''' Tests the F11 search over the grid. The Search helper sets the code-or-name and front-or-part
''' radio pairs and the search text, then presses F11. Each test compares the resulting grid rows,
''' shaped store/code/name.
''' </summary>
Public Class SearchTests

    ''' <summary>
    ''' Both buttons of each pair are set explicitly, so no earlier choice carries over between
    ''' calls.
    ''' </summary>
    Private Shared Sub Search(ByVal t As TestForm, ByVal blnCode As Boolean, ByVal blnFront As Boolean, ByVal strText As String)
        t.Form.rdbCd.Checked = blnCode
        t.Form.rdbNm.Checked = Not blnCode
        t.Form.rdbFront.Checked = blnFront
        t.Form.rdbPart.Checked = Not blnFront
        t.Form.NnsTxtSearch.Text = strText
        t.Press(Keys.F11)
    End Sub

    <Fact>
    Public Sub CodeSearchMatchesTheCodeAsFourDigits()
        Using t As New TestForm()
            ' Codes are matched as four-digit text. With front match "00", 0001, 0002 and 0007
            ' match and 0120 does not. With part match "12", only 0120 matches.
            Search(t, True, True, "00")
            Assert.Equal({"1/1/本店レジ１", "1/2/本店レジ２", "2/1/駅前レジ１", "2/7/ "}, t.GridRows())
            Search(t, True, False, "12")
            Assert.Equal({"1/120/本店催事"}, t.GridRows())
        End Using
    End Sub

    <Fact>
    Public Sub NameSearchMatchesFrontOrPart()
        Using t As New TestForm()
            ' The front match 本店 finds the three store-1 names. The part match レジ１ finds 本店レジ１ and
            ' 駅前レジ１. The NULL name matches neither.
            Search(t, False, True, "本店")
            Assert.Equal({"1/1/本店レジ１", "1/2/本店レジ２", "1/120/本店催事"}, t.GridRows())
            Search(t, False, False, "レジ１")
            Assert.Equal({"1/1/本店レジ１", "2/1/駅前レジ１"}, t.GridRows())
        End Using
    End Sub

    <Fact>
    Public Sub EmptySearchUsesTheRangesAloneAndNoRowsSaySo()
        Using t As New TestForm()
            ' An empty search applies only the store From 2 and register To 5. Register 7 is above
            ' 5, so only 2/1 remains.
            t.Form.txtinPnl1_F.Text = "2"
            t.Form.txtinPnl2_T.Text = "5"
            Search(t, True, True, "")
            Assert.Equal({"2/1/駅前レジ１"}, t.GridRows())
            Search(t, False, True, "該当なし")
            Assert.Equal({"対象データは見つかりませんでした"}, t.Messages)
            ' With no rows, F5 shows a second message instead of a viewer.
            t.Press(Keys.F5)
            Assert.Null(t.Viewed)
            Assert.Equal(2, t.Messages.Count)
            ' With the register From box emptied and no focus change, the same single row is still
            ' returned.
            t.Form.txtinPnl2_F.Text = ""
            Search(t, True, True, "")
            Assert.Equal({"2/1/駅前レジ１"}, t.GridRows())
        End Using
    End Sub

    <Fact>
    Public Sub ThousandRowsAskBeforeShowingAndNoResets()
        ' The insert adds 995 rows for store 3, giving 1000 company-1 rows. On start the form only
        ' warns and keeps the grid hidden. The warning shows the count padded to seven digits.
        Using t As New TestForm(sql:="INSERT INTO REGMF (KAISYA, TENPO, CD, NM) SELECT 1, 3, n, 'R' || n FROM generate_series(1, 995) n;")
            Assert.False(t.Form.dgvBody.Visible)
            Assert.StartsWith("対象データが多すぎます。", t.Messages.Single())
            Assert.Contains("0001000", t.Messages.Single())
            ' After the Yes answer, F11 shows all 1000 rows. The page header then appears 26 times
            ' in the print file, once per page.
            t.Answer = DialogResult.Yes
            t.Press(Keys.F11)
            Assert.True(t.Form.dgvBody.Visible)
            Assert.Equal(1000, t.Form.dgvBody.Rows.Count)
            t.Press(Keys.F6)
            Dim strPrint As String = File.ReadAllText(DataDynamics.ActiveReports.Document.Document.PrintFile)
            Assert.Equal(26, strPrint.Split({"店舗  レジ  レジ名"}, StringSplitOptions.None).Length - 1)
            Assert.Contains("=== Page 26 ===", strPrint)
        End Using
    End Sub

    <Fact>
    Public Sub CancelHidesTheGridAndRestoresTheRanges()
        Using t As New TestForm()
            ' F3 resets the store range to 0–99999 and the register range to 0–9999, and clears
            ' the search text.
            t.Form.txtinPnl1_F.Text = "2"
            t.Form.NnsTxtSearch.Text = "1"
            t.Press(Keys.F3)
            Assert.False(t.Form.dgvBody.Visible)
            Assert.Equal({"0", "99999", "0", "9999", ""}, {t.Form.txtinPnl1_F.Text, t.Form.txtinPnl1_T.Text, t.Form.txtinPnl2_F.Text, t.Form.txtinPnl2_T.Text, t.Form.NnsTxtSearch.Text})
        End Using
    End Sub

End Class
