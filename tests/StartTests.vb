<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub StartListsEveryRegisterOfTheCompanyInRange()
        Using t As New TestForm()
            Assert.Equal("レジ集配信マスタ出力処理", t.Form.lblTITLE.Text)
            Assert.True(t.Form.dgvBody.Visible)
            ' The default start lists all five company-1 registers and none of company 2's.
            Assert.Equal({"1/1/本店レジ１", "1/2/本店レジ２", "1/120/本店催事", "2/1/駅前レジ１", "2/7/ "}, t.GridRows())
            ' The RECVDATE value 20261216 is displayed as 2026/12/16.
            Assert.Equal("2026/12/16", t.Form.dgvBody.Rows(0).Cells("RECVDATE").FormattedValue)
            Assert.Equal({"本店", "駅前店"}, gdtbTENPO.Rows.Cast(Of DataRow).Select(Function(r) r("NM")))
            Assert.Equal(1, gintIni会社)
            Assert.Equal("FrmREGMF_OUT", gstrPGMID)
        End Using
    End Sub

End Class
