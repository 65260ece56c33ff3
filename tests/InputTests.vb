''' <summary>
''' Tests the form's input panels and its key handling. Each TestForm reseeds the tables, writes the
''' settings file and shows the form. Each test then sets control values and invokes protected On...
''' methods by reflection, so the form reacts as it would to the user. Pump lets queued window
''' messages run before each assertion. Message box texts reach Messages through the TestForm timer,
''' which reads them from open dialogs.
''' </summary>
Public Class InputTests

    <Fact>
    Public Sub FixedStoreLocksTheStoreAndListsItsRegisters()
        ' A store of "2" in the settings fixes the form to store 2. The store label shows 駅前店, the
        ' store box is disabled, and only store 2's registers are listed. Register 7 has a NULL
        ' name, which appears as a single space.
        Using t As New TestForm("2")
            Assert.Equal("駅前店", t.Form.lblinPnl1_F.Text)
            Assert.False(t.Form.txtinPnl1_F.Enabled)
            Assert.Equal({"2/1/駅前レジ１", "2/7/ "}, t.GridRows())
            ' The register list pairs each code, padded to four digits, with its name, in the same
            ' order as the grid.
            Assert.Equal({"0001:駅前レジ１", "0007: "}, gdtbREGMF.Rows.Cast(Of DataRow).Select(Function(r) r("CDNM")))
            ' Index 1 is the second register entry, "0007", so committing it copies code 7 into
            ' the register To box.
            t.Form.cboinPnl2_T.SelectedIndex = 1
            TestForm.Raise(t.Form.cboinPnl2_T, "OnSelectionChangeCommitted", EventArgs.Empty)
            Assert.Equal("7", t.Form.txtinPnl2_T.Text)
            t.Form.txtinPnl2_F.Text = "1"
            TestForm.Raise(t.Form.txtinPnl2_F, "OnLostFocus", EventArgs.Empty)
            Assert.Equal("駅前レジ１", t.Form.lblinPnl2_F.Text)
        End Using
    End Sub

    ''' <summary>
    ''' With the default "99999" store setting, no store is fixed. Index 1 of the store combo is
    ''' 駅前店, code 2.
    ''' </summary>
    <Fact>
    Public Sub StoreRangeShowsNamesAndWarnsWhenFromIsAboveTo()
        Using t As New TestForm()
            t.Form.cboinPnl1_F.SelectedIndex = 1
            TestForm.Raise(t.Form.cboinPnl1_F, "OnSelectionChangeCommitted", EventArgs.Empty)
            Assert.Equal({"2", "駅前店"}, {t.Form.txtinPnl1_F.Text, t.Form.lblinPnl1_F.Text})
            t.Form.txtinPnl1_T.Text = "1"
            ' A real focus change, followed by Pump, makes the box's own lost-focus handling run.
            ' At this point From is 2 and To is 1, which gives both the name 本店 and the warning.
            t.Form.txtinPnl2_F.Focus()
            TestForm.Pump()
            Assert.Equal("本店", t.Form.lblinPnl1_T.Text)
            Assert.Equal({"開始コードが終了コードより大きくなっています。"}, t.Messages)
            t.Form.txtinPnl1_T.Text = "9"
            ' Focus has already left the To box, so it is focused again to make the next move away
            ' count. Store 9 does not exist, so its label empties, and 2 ≤ 9 adds no second
            ' message.
            t.Form.txtinPnl1_T.Focus()
            t.Form.txtinPnl2_F.Focus()
            TestForm.Pump()
            Assert.Equal("", t.Form.lblinPnl1_T.Text)
            Assert.Single(t.Messages)
            ' An emptied store From box is rewritten as "0", and its label is cleared.
            t.Form.txtinPnl1_F.Text = ""
            TestForm.Raise(t.Form.txtinPnl1_F, "OnLostFocus", EventArgs.Empty)
            Assert.Equal({"0", ""}, {t.Form.txtinPnl1_F.Text, t.Form.lblinPnl1_F.Text})
        End Using
    End Sub

    <Fact>
    Public Sub CallerChoosesARowAndTheFormCloses()
        ' The setup runs before Show, so the form opens in the caller's list mode with flags 2 to
        ' 22 on. With those flags, F12 acts here, unlike in OnlyEnabledKeysAct.
        Using t As New TestForm(setup:=Sub(f)
                                           f.mintInMaster = 4
                                           f.mintInMode = 0
                                           f.mintInKaisya = 1
                                           For i As Integer = 2 To 22
                                               f.mblnIn有効(i) = True
                                           Next
                                       End Sub)
            Assert.Equal("レジ集配信マスタ検索（　一覧表示　）", t.Form.lblTITLE.Text)
            ' Row 2 in grid order is store 1, register 120 (本店催事). F12 returns its store, code and
            ' name to the caller as Long, Long and String, and closes the form.
            t.Form.dgvBody.CurrentCell = t.Form.dgvBody.Rows(2).Cells(0)
            t.Press(Keys.F12)
            Assert.True(t.Form.IsDisposed)
            Assert.True(t.Form.mblnOutFlag)
            Assert.Equal({1L, 120L}, {t.Form.mlngOutTENPO, t.Form.mlngOutCD})
            Assert.Equal("本店催事", t.Form.mstrOutNM)
        End Using
    End Sub

    <Fact>
    Public Sub OnlyEnabledKeysAct()
        Using t As New TestForm()
            ' With the default flags, F12 sets no output. Enter on the grid does set the flag, but
            ' the form stays open.
            t.Press(Keys.F12)
            Assert.False(t.Form.mblnOutFlag)
            TestForm.Raise(t.Form.dgvBody, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.True(t.Form.mblnOutFlag)
            Assert.False(t.Form.IsDisposed)
            ' A second F3 leaves the grid hidden.
            t.Press(Keys.F3)
            t.Press(Keys.F3)
            Assert.False(t.Form.dgvBody.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub BoxesTakeDigitsInNumericModeAndLimitBytes()
        Using t As New TestForm()
            Dim e As New KeyPressEventArgs("a"c)
            ' In the default code mode, a letter is refused.
            TestForm.Raise(t.Form.txtinPnl1_F, "OnKeyPress", e)
            Assert.True(e.Handled)
            t.Form.rdbNm.Checked = True
            ' In name mode, ten full-width characters with the caret at the end make a further
            ' half-width letter be refused. With two characters, the same letter is accepted.
            t.Form.NnsTxtSearch.Text = "レジレジレジレジレジ"
            t.Form.NnsTxtSearch.SelectionStart = 10
            e = New KeyPressEventArgs("a"c)
            TestForm.Raise(t.Form.NnsTxtSearch, "OnKeyPress", e)
            Assert.True(e.Handled)
            t.Form.NnsTxtSearch.Text = "レジ"
            e = New KeyPressEventArgs("a"c)
            TestForm.Raise(t.Form.NnsTxtSearch, "OnKeyPress", e)
            Assert.False(e.Handled)
        End Using
    End Sub

End Class
