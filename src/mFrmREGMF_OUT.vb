' Searches the REGMF table in the Oracle database by store range, register range and an optional
' code or name filter, shows the hits in a grid, and can print, write PDF or CSV, or hand the
' chosen row back to a caller through the public Out fields. Load reads the XML settings, shares
' one connection among gobjCommDB, gobjTenpo and gobjRegmf, and sets the range boxes. Shown builds
' the function-key panel and runs the first query with the default ranges. Each F11 search
' rebuilds the SQL from the boxes before fcGet_Exec fills the grid. Key presses arrive through the
' CntFP cntFkey_Down event. The query result sits in the shared gDBTable, which CSV output reads,
' and mdecRec_Cnt gates every output key.
Imports System.Runtime.InteropServices
Imports clsCommDB.clsCommDB
Imports System.Data
Imports System.Data.OracleClient

''' <summary>
''' A caller can fill the public In fields before showing the form and read the public Out fields
''' afterwards. When nothing is filled in, mfrm_load_sub falls back to built-in test values.
''' </summary>
Public Class mFrmREGMF_OUT

    '実体は変数
    Public mcnnMate As New OracleConnection()
    Private mcmdMate As New OracleCommand()
    ''' <summary>
    ''' Zero makes F12 available once rows are found and makes a row selection close the form. Any
    ''' other value leaves F12 off, keeps the form open after a selection and switches the title
    ''' text in mfrm_load_sub.
    ''' </summary>
    Public mintInMode As Integer = 0

    ''' <summary>
    ''' Only the value 4 is handled by the Select Case blocks below. With any other value the SQL
    ''' strings stay empty and no grid columns are built. A zero at load is replaced by test
    ''' defaults in mfrm_load_sub.
    ''' </summary>
    Public mintInMaster As Integer                              '//マスタ区分
    Public mintInKaisya As Integer                              '//会社
    ''' <summary>
    ''' Index 0 decides whether the print, PDF and CSV keys are enabled, and False enables them.
    ''' Indexes 2 to 22 pick which REGMF columns are selected and shown. No other slot is read in
    ''' this class.
    ''' </summary>
    Public mblnIn有効(50) As Boolean                            '//有効な項目
    Public mblnInCond1_Flag As Boolean                          '//条件１設定
    Public mstrInCond1_Name As String                           '//
    Public mlngInCond1_From As Long                             '//
    Public mlngInCond1_To As Long                               '//
    Public mblnInCond2_Flag As Boolean                          '//条件２設定
    Public mstrInCond2_Name As String                           '//
    Public mlngInCond2_From As Long                             '//
    Public mlngInCond2_To As Long                               '//
    Public mblnInCond3_Flag As Boolean                          '//条件３設定
    Public mstrInCond3_Name As String                           '//
    Public mlngInCond3_From As Long                             '//
    Public mlngInCond3_To As Long                               '//
    Public mlngInCd As Long                                     '// 引数セット
    Public mbln選択 As Boolean = False

    ''' <summary>
    ''' Set True by subOutData_Set whenever a row is taken, and set False when the form is closed
    ''' through F1 or cmdExit_Click, so a caller can tell a selection from a plain exit.
    ''' </summary>
    Public mblnOutFlag As Boolean                               '// 選択ボタンをクリック ok
    Public mlngOutCond1 As Long                                 '// 会社
    Public mlngOutCond2 As Long                                 '// 店舗
    Public mlngOutCond3 As Long                                 '// レジ
    ''' <summary>
    ''' Filled from grid cells 0, 1 and 2 of the current row by subOutData_Set.
    ''' </summary>
    Public mlngOutTENPO As Long                                 '//
    Public mlngOutCD As Long                                    '//
    Public mstrOutNM As String                                  '//

    ''' <summary>
    ''' Assigned from mblnIn有効 before each SQL build. Array assignment copies the reference, so both
    ''' names then refer to the same array.
    ''' </summary>
    Private mbln有効(50) As Boolean                             '//全体有効判定用（表示していない項目も含む）
    Private mstrCD As String                                    '//検索項目
    Private mintSearchMode As Integer                           '//検索モード
    Private mstrSearch1 As String                               '//検索文字1
    Private mstrSearch2 As String                               '//検索文字2
    Private mstrSQL As String                                   '
    Private mstrSQL_Main As String                              '
    Private mstrSQL_Where As String                             '
    Private mstrSQL_Order As String                             '
    Private mAryList As ArrayList                               '
    ''' <summary>
    ''' Once True, fcGet_Exec keeps the existing grid columns. It is set only by subDataGrid_Set_4
    ''' and cleared in mfrm_Shown, so the columns are built at most once per showing.
    ''' </summary>
    Private blnDataGrid_set As Boolean                          ' 表示してるデータグリッド設定状態
    ''' <summary>
    ''' Range bounds placed into the WHERE clause by subNewSQL_Set, which recomputes them from the
    ''' boxes or from the processing-store setting on every build.
    ''' </summary>
    Private mintTENPO_F As Integer                              '店舗コードF                
    Private mintTENPO_T As Integer                              '店舗コードT                
    Private mintCD_F As Integer                                 'レジ番号F                  
    Private mintCD_T As Integer                                 'レジ番号T                  

    ''' <summary>
    ''' Enable flags indexed by function-key number, 1 for F1 through 24 for F24, the same numbers
    ''' the F constants below use. A change here reaches the panel only when subFkey_Function runs.
    ''' </summary>
    Private Fkey(24) As Boolean
    ''' <summary>
    ''' Row count of the last query. F5, F6, F7 and F8 only show a no-data message while it is 0,
    ''' and a No answer to the large-result warning resets it to 0.
    ''' </summary>
    Private mdecRec_Cnt As Decimal = 0                          ' ヘッダー　対象Ｆ件数
    ''' <summary>
    ''' Each constant equals the number of its function key, so the value passed to
    ''' CntFP_cntFkey_Down compares directly with them; for example F11 arrives as 11.
    ''' </summary>
    Private Const F終了 = 1
    Private Const F中止 = 3
    Private Const F印刷 = 5
    Private Const F即印刷 = 6
    Private Const FＰＤＦ = 7
    Private Const FＣＳＶ = 8
    Private Const F検索 = 11
    Private Const F選択 = 12
    'add start 
    Private Const mstrPGMID As String = "FrmREGMF_OUT"
    'add end 

    '	-----------------------------------------------------------------------------------------------
    '　機能：メインプログラム
    '	-----------------------------------------------------------------------------------------------
    <STAThread()> _
    Shared Sub Main()
        ' Starts the message loop on the My.Forms default instance of this form.
        Application.Run(My.Forms.mFrmREGMF_OUT)
    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：フォーカスが入ったら全選択
    '	-----------------------------------------------------------------------------------------------
    Private Sub subTextBox_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Attached in mfrm_Shown to the four range text boxes, so a click selects the whole entry
        ' and typing replaces it.
        With CType(sender, TextBox)
            .SelectAll()
        End With

    End Sub

    ''' <summary>
    ''' Writes the operator number padded to six digits, the level as one digit and the last CSV
    ''' folder back into the XML settings. It then runs the common end routine and closes the shared
    ''' connection. For example, operator 42 is stored as 000042. The CSV folder is the one saved
    ''' after the last successful CSV export.
    ''' </summary>
    Private Sub mFrmREGMF_OUT_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "000000")
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast
        gobjCommDB.psb共通終了()

        gobjCommDB.mcnnMate.Close()

    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：画面初期処理
    '	-----------------------------------------------------------------------------------------------
    Private Sub mfrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '//処理開始

        gstrPGMID = mstrPGMID
        gstrAPL_PATH = Application.StartupPath
        gobjCommDB.mstrPATH = gstrAPL_PATH

        ' If the common start fails, End stops the process at once. FormClosed does not run on
        ' that path, so no settings are written back.
        If gobjCommDB.pfc共通開始() = False Then
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            End
        End If

        '//DBオープン処理
        If mcnnMate.State = ConnectionState.Closed Then
            ' The form's own mcnnMate is created closed. Only when a caller has put an open
            ' connection into this public field is that connection handed to gobjCommDB instead of
            ' opening a new one.
            If gobjCommDB.pfcDBOpen() = False Then
                MsgBox("データベースに接続できませんでした。強制終了いたします。")
                End
            End If
        Else
            gobjCommDB.mcnnMate = mcnnMate
        End If

        ' gobjTenpo and gobjRegmf are pointed at the same connection and log settings as
        ' gobjCommDB. Every lookup and query in this form therefore runs over one connection,
        ' which FormClosed closes.
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate
        gobjRegmf.mcnnMate = gobjCommDB.mcnnMate
        gobjTenpo.mobjcommDB = gobjCommDB
        gobjRegmf.mobjcommDB.mcnnMate = gobjCommDB.mcnnMate
        gobjRegmf.mobjcommDB.mstrLOG_Path = gobjCommDB.mstrLOG_Path
        gobjRegmf.mobjcommDB.mstrMs_Log = gobjCommDB.mstrMs_Log
        ' The database date and time at startup are kept in gintSTART_Date and gintSTART_Time.
        gobjCommDB.pfcGetSysdate()
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        ' Each numeric or boolean setting goes through CInt, CLng or CBool. A value that cannot be
        ' converted raises a conversion error here, before mfrm_load_sub runs.
        gintIni会社 = CInt(gobjCommDB.Xml初期設定.Xml会社)
        gintIni店舗 = CInt(gobjCommDB.Xml初期設定.Xml店舗)                          'add 
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = CInt(gobjCommDB.Xml初期設定.Xml端末)
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        glngIni担当者 = CLng(gobjCommDB.Xml初期設定.Xml担当者)
        gintInt複数起動 = CInt(gobjCommDB.Xml初期設定.Xml複数起動)
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH             'add
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast     'add
        gintIniCSV_READ_Last = CInt(gobjCommDB.Xml初期設定.XmlCSV_READ_Last)        'add
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH           'add
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast   'add
        gintIniCSV_WRITE_Last = CInt(gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last)      'add
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH                   'add
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH                       'add
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH                       'add
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG                                 'add
        gintIni端末Level = CInt(gobjCommDB.Xml初期設定.Xml端末Level)
        gintIni担当Level = CInt(gobjCommDB.Xml初期設定.Xml担当Level)
        gintIniメンテMode = CInt(gobjCommDB.Xml初期設定.XmlメンテMode)
        gblnIni実行chk = CBool(gobjCommDB.Xml初期設定.Xml実行チェック)
        gintIniSuperPassWord = CInt(gobjCommDB.Xml初期設定.XmlSuperPassWord)
        gintIniPrintNo = CInt(gobjCommDB.Xml初期設定.XmlPrintNo)
        gintIni検索 = CInt(gobjCommDB.Xml初期設定.Xml検索)
        gintIni処理店舗 = CInt(gobjCommDB.Xml初期設定.Xml処理店舗)                          'add 

        Call mfrm_load_sub()

    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：画面初期処理　サブ
    '	-----------------------------------------------------------------------------------------------
    Private Sub mfrm_load_sub()

        Dim intcou As Integer

        ' A zero master kind means no caller filled the input fields, so test defaults apply:
        ' master 4, mode 1, company 1 and slots 1 to 50 enabled. Slot 0 stays False, so
        ' subChangeState enables print, PDF and CSV.
        If mintInMaster = 0 Then                                    '//（テスト用）
            mintInMaster = 4
            mintInMode = 1
            mintInKaisya = 1
            For intcou = 1 To 50
                mblnIn有効(intcou) = True
            Next
            mblnInCond1_Flag = True
            mstrInCond1_Name = "分類:"
            mlngInCond1_From = 0
            mlngInCond1_To = 9999
            mblnInCond2_Flag = False
        End If
        With Me
            ' With KeyPreview on, the form's KeyDown sees F1 to F24 first, whichever control has
            ' focus.
            .KeyPreview = True                                      '// キープレビュー True
            .StartPosition = FormStartPosition.CenterScreen         '// 画面表示センタ
            .MaximizeBox = False                                    '// 最大最小ボタン
            .MinimizeBox = False
            .FormBorderStyle = FormBorderStyle.Fixed3D
        End With

        With dgvBody
            .AllowUserToResizeRows = False                          '行サイズ変更 不可
            .RowHeadersWidth = 21                                   '行ヘッダー幅
            .RowHeadersVisible = False                              '行ヘッダー 表示しない
            ' Full-row selection keeps CurrentRow meaningful for subOutData_Set whatever cell the
            ' user clicked.
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
        End With

        With lblinPnl1_1                                            '
            .BorderStyle = BorderStyle.Fixed3D
            .Text = "店舗"
        End With
        txtinPnl1_T.Visible = True
        ' The store box accepts five characters and the register box four, which fits the default
        ' upper bounds 99999 and 9999 set below.
        txtinPnl1_T.NnsMaxByte = 5
        txtinPnl1_T.MaxLength = 5

        With lblinPnl2_1                                            'add 2014/03/13
            .BorderStyle = BorderStyle.Fixed3D
            .Text = "レジ番号"
        End With
        Panel2.Visible = True
        txtinPnl2_F.Visible = True
        txtinPnl2_F.NnsMaxByte = 4
        txtinPnl2_F.MaxLength = 4

        '//P1-T
        lblinPnl1_F.Text = ""
        ' The name labels start empty and are filled by the name lookups when a box loses focus or
        ' a combo item is chosen.
        lblinPnl1_T.Text = ""
        lblinPnl2_F.Text = ""
        lblinPnl2_T.Text = ""

        ' gdtbTENPO must be filled before subSETcob1 binds it to the store combos.
        subGetTENPONM()
        subSETcob1()

        '// 処理選択店舗
        If gintIni処理店舗 = 99999 Then
            ' A processing-store setting of 99999 opens the full store range 0 to 99999 and the
            ' register range 0 to 9999. It also hides the register combos and labels, because the
            ' register list is loaded only in the other branch.
            cboinPnl2_F.Visible = False
            cboinPnl2_T.Visible = False
            lblinPnl2_F.Visible = False
            lblinPnl2_T.Visible = False
            txtinPnl1_F.Text = CStr(0)
            txtinPnl1_T.Text = CStr(99999)
            txtinPnl2_F.Text = CStr(0)
            txtinPnl2_T.Text = CStr(9999)
        Else
            Dim strNM As String = Nothing
            ' Any other value pins the store. The store From box shows it and is disabled, and the
            ' store To controls are hidden. subNewSQL_Set later uses the setting for both store
            ' bounds. Registers of that store are loaded into gdtbREGMF and bound to the register
            ' combos.
            Dim intTenpoCd As Integer = gintIni処理店舗
            txtinPnl1_F.Text = CStr(intTenpoCd)
            txtinPnl1_F.Enabled = False
            fncTENPO_GetNM(intTenpoCd, strNM)
            lblinPnl1_F.Text = strNM

            cboinPnl1_F.Visible = False
            cboinPnl1_T.Visible = False
            lblinPnl1_mark.Visible = False
            lblinPnl1_T.Visible = False
            txtinPnl1_T.Visible = False
            '//

            subGetREGMFNM(intTenpoCd)
            subSETcob2()

            txtinPnl2_F.Text = CStr(0)
            txtinPnl2_T.Text = CStr(9999)
        End If


        '//(確認用仮)
        Select Case mintInMaster
            ' Mode 0 gets the list-display title and any other mode gets the output-processing
            ' title.
            Case 4
                If mintInMode = 0 Then
                    lblTITLE.Text = "レジ集配信マスタ検索（　一覧表示　）"
                Else
                    lblTITLE.Text = "レジ集配信マスタ出力処理"

                End If

        End Select
        ' State 0 hides the grid, resets the search radios and focuses the search box. mfrm_Shown
        ' later replaces Fkey with the panel's own flags, so the key states set here are
        ' superseded there.
        subChangeState(0)

        '//初期化完了

    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：画面　ShownEvent
    '	-----------------------------------------------------------------------------------------------
    Private Sub mfrm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        '//PL_PANEL表示処理
        CntFP.mcntFP_Init()
        ' Slot 0 and each F-constant slot are set here. F3 and F12 start disabled and are turned
        ' on by subChangeState(1) once rows are shown; F12 is turned on only in mode 0.
        CntFP.mcntFPintF_FUNC(0) = True
        CntFP.mcntFPintF_FUNC(F終了) = True
        CntFP.mcntFPstrL_NAME(F終了) = "F1"
        CntFP.mcntFPstrB_NAME(F終了) = "終了"
        CntFP.mcntFPcolBColor(F終了) = Color.LightCoral
        CntFP.mcntFPcolFColor(F終了) = Color.Black
        CntFP.mcntFPintF_FUNC(F中止) = False
        CntFP.mcntFPstrL_NAME(F中止) = "F3"
        CntFP.mcntFPstrB_NAME(F中止) = "中止"
        CntFP.mcntFPcolBColor(F中止) = Color.LightPink
        CntFP.mcntFPcolFColor(F中止) = Color.Red
        CntFP.mcntFPintF_FUNC(F印刷) = True
        CntFP.mcntFPstrL_NAME(F印刷) = "F5"
        CntFP.mcntFPstrB_NAME(F印刷) = "表示"
        CntFP.mcntFPcolBColor(F印刷) = Color.LightGray
        CntFP.mcntFPcolFColor(F印刷) = Color.Black
        CntFP.mcntFPintF_FUNC(F即印刷) = True
        CntFP.mcntFPstrL_NAME(F即印刷) = "F6"
        CntFP.mcntFPstrB_NAME(F即印刷) = "即印字"
        CntFP.mcntFPcolBColor(F即印刷) = Color.LightGray
        CntFP.mcntFPcolFColor(F即印刷) = Color.Black
        CntFP.mcntFPintF_FUNC(FＰＤＦ) = True
        CntFP.mcntFPstrL_NAME(FＰＤＦ) = "F7"
        CntFP.mcntFPstrB_NAME(FＰＤＦ) = "ＰＤＦ"
        CntFP.mcntFPcolBColor(FＰＤＦ) = Color.LightGray
        CntFP.mcntFPcolFColor(FＰＤＦ) = Color.Black
        CntFP.mcntFPintF_FUNC(FＣＳＶ) = True
        CntFP.mcntFPstrL_NAME(FＣＳＶ) = "F8"
        CntFP.mcntFPstrB_NAME(FＣＳＶ) = "ＣＳＶ"
        CntFP.mcntFPcolBColor(FＣＳＶ) = Color.LightGray
        CntFP.mcntFPcolFColor(FＣＳＶ) = Color.Black
        CntFP.mcntFPintF_FUNC(F検索) = True
        CntFP.mcntFPstrL_NAME(F検索) = "F11"
        CntFP.mcntFPstrB_NAME(F検索) = "検索"
        CntFP.mcntFPcolBColor(F検索) = Color.LightGray
        CntFP.mcntFPcolFColor(F検索) = Color.Black
        CntFP.mcntFPintF_FUNC(F選択) = False                        'add(2014/03/12)
        CntFP.mcntFPstrL_NAME(F選択) = "F12"
        CntFP.mcntFPstrB_NAME(F選択) = "選択"
        CntFP.mcntFPcolBColor(F選択) = Color.WhiteSmoke
        CntFP.mcntFPcolFColor(F選択) = Color.DarkGreen

        ' From here on Fkey holds the panel's flags. subChangeState and subProc_Cancel edit Fkey
        ' and then push it back through subFkey_Function.
        Fkey = CntFP.mcntFPintF_FUNC

        CntFP.cntsubFP_Disp(1)

        '//検索用SQL文設定
        subNewSQL_Set(mintInMaster)

        ' The SQL was just built from the default range boxes. Clearing the flag lets the first
        ' fcGet_Exec build the grid columns, so the form opens already showing the default result.
        blnDataGrid_set = False                                     ' データグリッド未設定

        ' These handlers are attached in code, so only the four range boxes get the
        ' select-all-on-click behaviour.
        AddHandler txtinPnl1_T.MouseClick, AddressOf subTextBox_MouseClick
        AddHandler txtinPnl1_F.MouseClick, AddressOf subTextBox_MouseClick
        AddHandler txtinPnl2_T.MouseClick, AddressOf subTextBox_MouseClick
        AddHandler txtinPnl2_F.MouseClick, AddressOf subTextBox_MouseClick

        ' On a non-empty result the grid is shown and its first cell selected. An empty result, or
        ' a No to the large-result warning, leaves focus on the search box.
        If fcGet_Exec() = True Then
            '// 初期値が有る場合
            subChangeState(1)
            dgvBody.Select()                                          'add(2014/03/12)
            dgvBody.Rows(0).Cells(0).Selected = True                  'add(2014/03/12)
        Else
            '// カーソル移動 
            NnsTxtSearch.Focus()
        End If
    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：ファンクションキー
    '	-----------------------------------------------------------------------------------------------
    Private Sub subFkey_Function()
        '//Ｆキー設定・表示

        CntFP.mcntFPintF_FUNC = Fkey
        ' The panel shows Fkey only after this redraw, so every path that edits Fkey ends by
        ' calling subFkey_Function.
        CntFP.cntsubFP_Disp(1)                                      '//１行目が対象

    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：キーダウンイベント
    '	-----------------------------------------------------------------------------------------------
    '
    Private Sub mfrm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys.F1 is 112 and the function keys run consecutively to F24, so subtracting 111 gives
        ' the key number. For example F11, which is 122, becomes 11 and matches F検索.
        If e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F24 Then
            CntFP.cntFkey_Down_Chk(e.KeyCode - 111)
        End If
    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：クリックイベント
    '	-----------------------------------------------------------------------------------------------
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down

        ' Every key first stores this panel in gcntFP, zeroes progress slot 1, redraws and clears
        ' the message line. Only then does it branch on the key number.
        gcntFP = CntFP

        CntFP.mcntFPintPbar(1) = 0
        CntFP.cntsubFP_Disp(6)                      '//Fキー以外を使用不可
        CntFP.mcntFPstrMsg = ""                     '//空表示（後でメッセージを表示した場合消す）
        CntFP.cntsubFP_Disp(5)

        If e = F終了 Then
            mblnOutFlag = False
            Me.Close()
        ElseIf e = F中止 Then                       '//中止
            subProc_Cancel()                        'add
        ElseIf e = F印刷 Then
            ' gintPrintType is set before the report dialog opens: 1 for F5, 2 for F6, and 3 for
            ' F7 once a PDF target has been chosen.
            If mdecRec_Cnt > 0 Then
                gintPrintType = 1
                mFrmRptPrint.ShowDialog()
                mFrmRptPrint = Nothing
            Else
                MsgBox("対象データは見つかりませんでした")
            End If
        ElseIf e = F即印刷 Then
            If mdecRec_Cnt > 0 Then
                gintPrintType = 2
                mFrmRptPrint.ShowDialog()
                mFrmRptPrint = Nothing
            Else
                MsgBox("対象データは見つかりませんでした")
            End If

        ElseIf e = FＰＤＦ Then
            If mdecRec_Cnt > 0 Then
                Dim intRtn As Integer
                ' The report dialog opens for PDF only on status 0. Cancel, wrong type or error
                ' ends the key handling after the message shown by subPDFFile_Out.
                intRtn = subPDFFile_Out()
                If intRtn = 0 Then  'ＰＤＦ書込み終了
                    gintPrintType = 3
                    mFrmRptPrint.ShowDialog()
                    mFrmRptPrint = Nothing
                End If
            Else
                MsgBox("対象データは見つかりませんでした")
            End If

        ElseIf e = FＣＳＶ Then '//ＣＳＶ                                   'add （？２０１４／３／１７）

            If mdecRec_Cnt > 0 Then
                subＣＳＶ書出処理()
            Else
                MsgBox("対象データは見つかりませんでした")
            End If


        ElseIf e = F検索 Then                       '//検索

            subSearch_Syori()

        ElseIf e = F選択 Then                       '// 選択
            ' F12 is enabled only in mode 0, where subOutData_Set copies the row and closes the
            ' form.
            subOutData_Set()
            mblnOutFlag = True                      '選択ボタンをクリック ok

        End If
        e = 0
    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：ＰＤＦ書出し処理
    '	-----------------------------------------------------------------------------------------------
    Private Function subPDFFile_Out() As Integer

        '//共通仮領域設定項目
        gobjCommDB.mstrCSV_Write_Title = "レジ集配信マスターＰＤＦ書出し"
        ' Unlike the CSV export, the PDF dialog always starts in the configured PDF folder, and
        ' the chosen folder is not stored anywhere.
        gobjCommDB.mstrCSV_Write_Path = gstrIniPDF_PATH
        gobjCommDB.mstrCSV_Write_Name = "レジ集配信MF(REGMF).PDF"
        gobjCommDB.mstrCSV_Write_Filter = "PDFファイル(*.pdf)|*.PDF"             'デフォルト
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".PDF"
        ' pfcCSV_Write_Main works from the mstrCSV_Write values set just above and reports its
        ' outcome through mintCSV_Write_Status.
        gobjCommDB.pfcCSV_Write_Main()
        Dim intFILE_INF As Integer = gobjCommDB.mintCSV_Write_Status   'ステータス

        '// ステータス（0:書込み終了、1:書込みキャンセル、2:ＣＳＶファイルではない（書込みキャンセル）、9:エラー発生（書込みキャンセル））
        If intFILE_INF = 0 Then
            CntFP.mcntFPstrMsg = "PDF書出し終了しました。"
            CntFP.cntsubFP_Disp(5)
        ElseIf intFILE_INF = 1 Then
            MsgBox("ＰＤＦ書込み　キャンセル　されました。 ", 0, "キャンセル")   'キャンセル
        ElseIf intFILE_INF = 2 Then
            MsgBox("ＰＤＦ書込み　ＰＤＦではありません。 ", 0, "キャンセル")   'キャンセル
        Else
            MsgBox("ＰＤＦ書込み　エラーが検出されました。 ", 0, "キャンセル")  'エラー検出
        End If
        ' The caller treats only 0 as success and opens the report dialog in that case.
        Return (intFILE_INF)

    End Function

    '	-----------------------------------------------------------------------------------------------
    '　機能：検索用出力形式設定
    '	-----------------------------------------------------------------------------------------------
    Private Sub subNewSQL_Set(ByVal intMaster As Integer)

        ' Builds mstrSQL_Main from the SELECT, FROM and WHERE parts and mstrSQL_Order from the
        ' current flags and range boxes. subSearch_Syori inserts its own filter between the two.
        ' For master values other than 4 all three strings stay empty.
        Dim intCou As Integer
        Dim intTENPO As Integer                          '

        '//検索SQL作成
        mstrSQL = ""

        mstrSQL_Main = ""
        mstrSQL_Where = ""

        Select Case intMaster
            '//
            Case 4
                '//

                mbln有効 = mblnIn有効

                '//SQL文作成
                If gintIni処理店舗 = 99999 Then

                    ' The ranges are read from the boxes each time the SQL is built. An empty box
                    ' reads as 0.
                    mintTENPO_F = CInt(Val(txtinPnl1_F.Text))
                    ' CInt(Val()) turns text such as 12abc into 12 and non-numeric text into 0.
                    mintTENPO_T = CInt(Val(txtinPnl1_T.Text))
                    mintCD_F = CInt(Val(txtinPnl2_F.Text))
                    mintCD_T = CInt(Val(txtinPnl2_T.Text))
                    '//
                Else
                    '//
                    intTENPO = gintIni処理店舗
                    ' With a pinned store both store bounds equal the setting, so 12 gives TENPO
                    ' BETWEEN 12 AND 12. Only the register range comes from the boxes.
                    mintTENPO_F = intTENPO
                    mintTENPO_T = intTENPO
                    mintCD_F = CInt(Val(txtinPnl2_F.Text))
                    mintCD_T = CInt(Val(txtinPnl2_T.Text))

                End If
                ' Column 2 is written without a leading comma and every later column with one,
                ' which gives TENPO, CD, NM and so on. NVL replaces database NULLs with 0 or a
                ' single space, so the grid and CSV receive no null values.
                mstrSQL_Main = mstrSQL_Main & " SELECT "

                ' Flag slot n selects the nth case below. The order of these cases fixes the
                ' result column order, and subDataGrid_Set_4, subOutData_Set and the CSV title all
                ' follow that order.
                For intCou = 2 To 22
                    If mbln有効(intCou) = True Then
                        Select Case intCou
                            Case 2
                                mstrSQL_Main = mstrSQL_Main & "  NVL(TENPO,0)        AS TENPO "
                            Case 3
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(CD,0)           AS CD "
                            Case 4
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(NM,' ')         AS NM "
                            Case 5
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(OPEN_SW,0)      AS OPEN_SW "
                            Case 6
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(PC_IP,' ')      AS PC_IP "
                            Case 7
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(TANMATU,' ')    AS TANMATU "
                            Case 8
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(JYUSIN_DIR,' ') AS JYUSIN_DIR "
                            Case 9
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(RECVDATE,0)     AS RECVDATE "
                            Case 10
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(RECVTIME,0)     AS RECVTIME "
                            Case 11
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(RECV,0)         AS RECV "
                            Case 12
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(RECV_CNT,0)     AS RECV_CNT "
                            Case 13
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(EODDATE,0)      AS EODDATE "
                            Case 14
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(EODTIME,0)      AS EODTIME "
                            Case 15
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(EOD,0)          AS EOD "
                            Case 16
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(EOD_CNT,0)      AS EOD_CNT "
                            Case 17
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(SEND_SW,0)      AS SEND_SW "
                            Case 18
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(SOSIN_DIR,' ')  AS SOSIN_DIR "
                            Case 19
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(SENDDATE,0)     AS SENDDATE "
                            Case 20
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(SENDTIME,0)     AS SENDTIME "
                            Case 21
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(SEND,0)         AS SEND "
                            Case 22
                                mstrSQL_Main = mstrSQL_Main & " ,NVL(SEND_CNT,0)     AS SEND_CNT "
                        End Select
                    End If
                Next

                mstrSQL_Main = mstrSQL_Main & " FROM REGMF"

                ' The company comes from the caller field mintInKaisya, not from the company
                ' setting used for the name lookups.
                mstrSQL_Main = mstrSQL_Main & " WHERE KAISYA = " & mintInKaisya
                ' Rows whose store or register is NULL pass the range test too. With default boxes
                ' the clause reads TENPO BETWEEN 0 AND 99999 and CD BETWEEN 0 AND 9999.
                mstrSQL_Main = mstrSQL_Main & "   AND (( TENPO BETWEEN  " & mintTENPO_F & " AND " & mintTENPO_T & "  ) OR  (  TENPO IS NULL))"
                mstrSQL_Main = mstrSQL_Main & "   AND (( CD BETWEEN  " & mintCD_F & " AND " & mintCD_T & "  ) OR  (     CD IS NULL))"

                ' ORDER BY 1 sorts on the first selected column, which is TENPO whenever slot 2 is
                ' enabled. The order clause is kept separate so a filter can be inserted before
                ' it.
                mstrSQL_Order = " ORDER BY 1 "
                mstrSQL = mstrSQL_Main & mstrSQL_Order

        End Select

    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：検索ボタン押下処理
    '	-----------------------------------------------------------------------------------------------
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Performs the same search as F11.
        subSearch_Syori()

    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：検索処理
    '	-----------------------------------------------------------------------------------------------
    Private Sub subSearch_Syori()

        '//使用可能項目設定
        mbln有効 = mblnIn有効
        '//検索SQL作成
        mstrSQL = ""
        mstrSQL_Where = ""
        '// 検索用出力形式設定
        subNewSQL_Set(mintInMaster) 'add

        ' An empty search box runs the range query alone. Otherwise subEdit_Selection builds an
        ' AND clause that lands after the WHERE of mstrSQL_Main and before ORDER BY.
        If NnsTxtSearch.Text.Length = 0 Then
            mstrSQL = mstrSQL_Main & mstrSQL_Order
        Else
            '//絞込み用文字列設定
            subEdit_Selection()
            mstrSQL = mstrSQL_Main & " " & mstrSQL_Where & mstrSQL_Order
        End If

        '//該当データ取得
        If fcGet_Exec() = True Then
            '// 初期値が有る場合
            subChangeState(1)
            ' Rows(0) is reached only after fcGet_Exec has returned True, and that needs at least
            ' one row.
            dgvBody.Select()                                          'add(2014/03/12)
            dgvBody.Rows(0).Cells(0).Selected = True                  'add(2014/03/12)
        End If
    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：終了ボタン押下処理
    '	-----------------------------------------------------------------------------------------------
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Clearing mblnOutFlag before closing tells a caller that no row was chosen.
        mblnOutFlag = False
        Me.Close()
    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：中止ボタン押下　処理
    '	-----------------------------------------------------------------------------------------------
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Performs the same reset as F3.
        subProc_Cancel()

    End Sub

    Private Sub NnsTxtSearch_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles NnsTxtSearch.Validated

        ' In numeric mode a value of zero or below is cleared, so 0 or -3 becomes empty and the
        ' next search runs without a filter. AndAlso keeps CInt from running on a blank box.
        If (0 < Me.NnsTxtSearch.Text.Trim.Length) AndAlso (NnsTxtSearch.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC_ALL_MODE) AndAlso (0 >= CInt(Me.NnsTxtSearch.Text.TrimEnd)) Then
            Me.NnsTxtSearch.Text = ""
        End If

    End Sub

    Private Sub rdbCd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbCd.CheckedChanged
        ' Each change of the code or name choice clears the search text and resets input mode and
        ' length through pnlCd_Kana_Ctrl, then returns focus to the search box.
        pnlCd_Kana_Ctrl()
        NnsTxtSearch.Focus()
    End Sub

    Private Sub rdbNm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbNm.CheckedChanged
        pnlCd_Kana_Ctrl()
        NnsTxtSearch.Focus()
    End Sub

    Private Sub pnlCd_Kana_Ctrl()

        ' Code search turns the IME off, allows numeric input of up to four digits and preselects
        ' partial match. Name search uses hiragana IME, allows up to 20 characters and 20 bytes,
        ' and preselects front match. mintSearchMode is reset to 0 either way, and
        ' subEdit_Selection sets it again from the radios.
        If rdbCd.Checked = True Then
            rdbFront.Checked = False
            rdbPart.Visible = True
            rdbPart.Checked = True
            NnsTxtSearch.Text = ""
            NnsTxtSearch.ImeMode = Windows.Forms.ImeMode.Disable
            NnsTxtSearch.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC_ALL_MODE
            Select Case mintInMaster
                Case 4
                    NnsTxtSearch.MaxLength = 4
                    mintSearchMode = 0
            End Select
        Else
            rdbFront.Checked = True
            rdbPart.Checked = False
            rdbPart.Visible = True
            NnsTxtSearch.Text = ""
            NnsTxtSearch.ImeMode = Windows.Forms.ImeMode.Hiragana
            NnsTxtSearch.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NORMAL_MODE
            Select Case mintInMaster
                Case 4
                    NnsTxtSearch.NnsFormat = ""
                    NnsTxtSearch.MaxLength = 20
                    NnsTxtSearch.NnsMaxByte = 20
                    mintSearchMode = 0
            End Select
        End If
    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：検索中　他動作不能
    '	-----------------------------------------------------------------------------------------------
    Private Sub subChangeState(ByVal mode As Integer)

        ' Mode 0 is the idle state after load; any other value is the state with results shown.
        ' F12 turns on only when mintInMode is 0.
        If mode = 0 Then
            dgvBody.Visible = False
            Fkey(F中止) = False
            Fkey(F選択) = False
            rdbCd.Checked = True
            rdbFront.Checked = True
            NnsTxtSearch.Text = ""
            NnsTxtSearch.Focus()
        Else
            dgvBody.Visible = True
            Fkey(F中止) = True
            If mintInMode = 0 Then
                Fkey(F選択) = True
            End If
        End If

        ' Slot 0 of the flags turns all four output keys off when True, in both states.
        If mbln有効(0) = False Then
            Fkey(F印刷) = True
            Fkey(F即印刷) = True
            Fkey(FＰＤＦ) = True
            Fkey(FＣＳＶ) = True
        Else
            Fkey(F印刷) = False
            Fkey(F即印刷) = False
            Fkey(FＰＤＦ) = False
            Fkey(FＣＳＶ) = False
        End If

        '//Ｆキー制御
        subFkey_Function()

    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：中止　処理
    '	-----------------------------------------------------------------------------------------------
    Private Sub subProc_Cancel()

        ' The boxes return to the same defaults that mfrm_load_sub used for the current
        ' processing-store setting. With a pinned store only the register range is reset, because
        ' the store box stays fixed.
        dgvBody.Visible = False
        NnsTxtSearch.Text = ""
        Fkey(F選択) = False
        '// 処理選択店舗
        If gintIni処理店舗 = 99999 Then
            txtinPnl1_F.Text = CStr(0)
            txtinPnl1_T.Text = CStr(99999)
            txtinPnl2_F.Text = CStr(0)
            txtinPnl2_T.Text = CStr(9999)
        Else
            txtinPnl2_F.Text = CStr(0)
            txtinPnl2_T.Text = CStr(9999)
        End If

        NnsTxtSearch.Focus()

        '//Ｆキー制御　元へ戻す
        subFkey_Function()

        ' Progress slot 0 is zeroed here, while the key handler zeroes slot 1, before the panel is
        ' redrawn and its message cleared.
        CntFP.mcntFPintPbar(0) = 0
        CntFP.cntsubFP_Disp(6)                      '//Fキー以外を使用不可
        CntFP.mcntFPstrMsg = ""                     '//空表示（後でメッセージを表示した場合消す）
        CntFP.cntsubFP_Disp(5)

    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：検索文字列生成
    '	-----------------------------------------------------------------------------------------------
    Private Sub subEdit_Selection()

        ' Both search strings are reset first. The unused one still gets wildcards below but never
        ' reaches the SQL.
        mintSearchMode = 0
        mstrSearch1 = ""
        mstrSearch2 = ""

        '//検索モード、検索文字列取り込み
        If rdbCd.Checked = True Then
            mintSearchMode = 1
            ' Single quotes are doubled so the typed text stays inside the quoted SQL literal.
            mstrSearch1 = Replace(NnsTxtSearch.Text.Trim, "'", "''")
        Else
            mintSearchMode = 2
            mstrSearch2 = Replace(NnsTxtSearch.Text.Trim, "'", "''")
        End If

        ' Front match appends % only, while any other choice wraps the text in % on both sides.
        If rdbFront.Checked = True Then
            mstrSearch1 = mstrSearch1 & "%"
            mstrSearch2 = mstrSearch2 & "%"
        Else
            mstrSearch1 = "%" & mstrSearch1 & "%"
            mstrSearch2 = "%" & mstrSearch2 & "%"
        End If

        If mintSearchMode = 1 Then
            Select Case mintInMaster
                Case 4
                    ' CD is compared as a four-digit, zero-padded string; TO_CHAR(12,'FM0000')
                    ' gives 0012. Front match on 12 therefore finds 1200 to 1299, while partial
                    ' match on 12 also finds 0012 and 0120.
                    mstrSQL_Where = " AND TO_CHAR(CD,'FM0000') LIKE '" & mstrSearch1 & "'   "
            End Select
        Else
            Select Case mintInMaster
                Case 4
                    ' Name search matches NM directly against the typed text with its wildcards.
                    mstrSQL_Where = " AND NM  LIKE  '" & mstrSearch2 & "' "
            End Select
        End If

    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：該当データ取得処理
    '	-----------------------------------------------------------------------------------------------
    Private Function fcGet_Exec() As Boolean

        ' Refresh repaints the form before the query runs.
        Me.Refresh()                        '読み込みを待つ
        ' A successful query leaves its table in gobjRegmf.mDBTable, and that table becomes the
        ' shared gDBTable used by the CSV writer.
        If gobjRegmf.fncSQL_DataTable_EXEC(mstrSQL) = True Then                 '//DBOpen
            gDBTable = gobjRegmf.mDBTable
            dgvBody.Visible = False
            If mintInMode = 0 Then
                Fkey(F選択) = True
            End If
            ' The count is stored before the checks so the output keys can see it. Only the No
            ' answer below resets it.
            mdecRec_Cnt = gDBTable.Rows.Count
            ' With no rows the function returns False and F12 is switched back off, since it was
            ' turned on just above in mode 0.
            If gDBTable.Rows.Count = 0 Then                         '//対象データなし
                Fkey(F選択) = False
                MsgBox("対象データは見つかりませんでした")
                NnsTxtSearch.Focus()
                Return (False)

            ElseIf gDBTable.Rows.Count >= 1000 Then                 '//対象データ　１０００行オーバー

                ' The warning appears at 1000 rows or more. The count is padded to seven digits,
                ' so 1234 shows as 0001234. Answering No clears the count, so print, PDF and CSV
                ' find no data, resets the screen, and the function returns False.
                If MsgBoxResult.Yes <> MsgBox("対象データが多すぎます。" & vbCrLf _
                          & vbCrLf _
                          & "抽出データ数は  : " & Format(gDBTable.Rows.Count, "0000000") & vbCrLf _
                          & "１０００行を超えました。 絞込みを適切に行ってください。" & vbCrLf _
                          & vbCrLf _
                          & "このまま表示しますか？？  ", MsgBoxStyle.YesNo, "！！警告！！") Then

                    mdecRec_Cnt = 0
                    subProc_Cancel()
                    Exit Function

                End If

            End If

            ' Columns are built only while the flag is clear, so changing the flags after the
            ' first query does not change the grid columns.
            If blnDataGrid_set = False Then

                Select Case mintInMaster
                    Case 4
                        subDataGrid_Set_4()
                End Select

            End If
            ' Ten rows or fewer use width 760 and more rows use 780; for example, 11 rows give
            ' 780.
            If mdecRec_Cnt <= 10 Then
                dgvBody.Width = 760
            Else
                dgvBody.Width = 780
            End If
            ' Columns were created with DataPropertyName equal to the SQL aliases, so binding
            ' fills them by name.
            dgvBody.DataSource = gDBTable           'Bind the result to the DataGrid
            dgvBody.Focus()

            Return (True)
        End If
        ' Returning Nothing from a Boolean function yields False, so a failed query counts the
        ' same as no result.
        Return (Nothing)
    End Function

    '	-----------------------------------------------------------------------------------------------
    '　機能：データグリッド作成処理
    '	-----------------------------------------------------------------------------------------------
    Private Sub subDataGrid_Set_4()

        ' Removes every column, then inserts one column for each enabled flag slot from 2 to 22 at
        ' the next free position. Grid order therefore matches the SELECT order.
        Dim intCou As Integer
        Dim intRtn As Integer
        Dim col2 As New DataGridViewTextBoxColumn

        '//項目設定
        For intRtn = dgvBody.Columns.Count - 1 To 0 Step -1
            ' Removal runs from the last index down, so each RemoveAt leaves the indexes still to
            ' be visited unchanged.
            dgvBody.Columns.RemoveAt(intRtn)
        Next

        intRtn = 0
        col2 = Nothing
        For intCou = 2 To 22
            If mbln有効(intCou) = True Then
                Select Case intCou
                    Case 2
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "TENPO"
                        col2.DataPropertyName = "TENPO"
                        ' Only the store, register and name columns sort on a header click; all
                        ' other columns are NotSortable.
                        col2.SortMode = DataGridViewColumnSortMode.Automatic
                        col2.Width = 100
                        col2.HeaderText = "店舗ｺｰﾄﾞ*"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case 3
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "CD"
                        col2.DataPropertyName = "CD"
                        col2.SortMode = DataGridViewColumnSortMode.Automatic
                        col2.Width = 100
                        col2.HeaderText = "レジ番号*"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case 4
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "NM"
                        col2.DataPropertyName = "NM"
                        col2.SortMode = DataGridViewColumnSortMode.Automatic
                        col2.Width = 130
                        col2.HeaderText = "レジ名（漢字）*"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Case 5
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "OPEN_SW"
                        col2.DataPropertyName = "OPEN_SW"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 60
                        col2.DefaultCellStyle.Format = "0"
                        col2.HeaderText = "送受信休止"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 6
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "PC_IP"
                        col2.DataPropertyName = "PC_IP"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 130
                        col2.HeaderText = "コンピューター名"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Case 7
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "TANMATU"
                        col2.DataPropertyName = "TANMATU"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 60
                        col2.HeaderText = "端末タイプ"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Case 8
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "JYUSIN_DIR"
                        col2.DataPropertyName = "JYUSIN_DIR"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 130
                        col2.HeaderText = "受信ディレクトリー"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Case 9
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "RECVDATE"
                        col2.DataPropertyName = "RECVDATE"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 100
                        ' Numeric formats shape only what is displayed. For example 12345678 shows
                        ' as 1234/56/78 under this date format, and 930 shows as 09:30 under the
                        ' time format.
                        col2.DefaultCellStyle.Format = "0000/00/00"
                        col2.HeaderText = "最終受信日"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 10
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "RECVTIME"
                        col2.DataPropertyName = "RECVTIME"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 100
                        col2.DefaultCellStyle.Format = "00:00"
                        col2.HeaderText = "最終受信時間"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 11
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "RECV"
                        col2.DataPropertyName = "RECV"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 60
                        col2.DefaultCellStyle.Format = "0"
                        col2.HeaderText = "最終受信ステータス"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 12
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "RECV_CNT"
                        col2.DataPropertyName = "RECV_CNT"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 60
                        col2.HeaderText = "最終受信ＣＮＴ"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case 13
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "EODDATE"
                        col2.DataPropertyName = "EODDATE"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 100
                        col2.DefaultCellStyle.Format = "0000/00/00"
                        col2.HeaderText = "最終ＥＯＤ日"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 14
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "EODTIME"
                        col2.DataPropertyName = "EODTIME"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 100
                        col2.DefaultCellStyle.Format = "00:00"
                        col2.HeaderText = "最終ＥＯＤ時間"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 15
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "EOD"
                        col2.DataPropertyName = "EOD"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 100
                        col2.DefaultCellStyle.Format = "0"
                        col2.HeaderText = "最終ＥＯＤステータス"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 16
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "EOD_CNT"
                        col2.DataPropertyName = "EOD_CNT"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 60
                        col2.HeaderText = "最終ＥＯＤＣＮＴ"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case 17
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "SEND_SW"
                        col2.DataPropertyName = "SEND_SW"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 60
                        col2.DefaultCellStyle.Format = "0"
                        col2.HeaderText = "配信区分"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 18
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "SOSIN_DIR"
                        col2.DataPropertyName = "SOSIN_DIR"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 130
                        col2.HeaderText = "送信ディレクトリー"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Case 19
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "SENDDATE"
                        col2.DataPropertyName = "SENDDATE"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 100
                        col2.DefaultCellStyle.Format = "0000/00/00"
                        col2.HeaderText = "最終送信日"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 20
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "SENDTIME"
                        col2.DataPropertyName = "SENDTIME"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 100
                        col2.DefaultCellStyle.Format = "00:00"
                        col2.HeaderText = "最終送信時間"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 21
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "SEND"
                        col2.DataPropertyName = "SEND"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 60
                        col2.DefaultCellStyle.Format = "0"
                        col2.HeaderText = "最終送信ステータス"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case 22
                        col2 = New DataGridViewTextBoxColumn()

                        col2.Name = "SEND_CNT"
                        col2.DataPropertyName = "SEND_CNT"
                        col2.SortMode = DataGridViewColumnSortMode.NotSortable
                        col2.Width = 60
                        col2.HeaderText = "最終送信ＣＮＴ"
                        col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                End Select
                ' Inserting at intRtn keeps enabled columns packed from index 0. With slots 2, 3
                ' and 4 on, cells 0, 1 and 2 are TENPO, CD and NM, which is what subOutData_Set
                ' reads.
                dgvBody.Columns.Insert(intRtn, col2)
                col2 = Nothing
                intRtn = intRtn + 1
            End If
        Next

        ' Marks the columns as built so later searches in this showing reuse them.
        blnDataGrid_set = True

    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：データグリッドＤＢＬクリックイベント
    '	-----------------------------------------------------------------------------------------------
    Private Sub dgvbody_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBody.CellDoubleClick

        ' A double-click takes the current row the same way Enter and F12 do.
        subOutData_Set()

    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：エンターにて　該当行を選択する処理
    '	-----------------------------------------------------------------------------------------------
    Private Sub dgvbody_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvBody.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter on the grid takes the current row.
            subOutData_Set()
        End If

    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：選択ボタンイベント
    '	-----------------------------------------------------------------------------------------------
    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        subOutData_Set()
    End Sub

    Private Sub dgvbody_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBody.CellContentClick
        ' Only a content click in the first column takes the row.
        If e.ColumnIndex = 0 Then
            subOutData_Set()
        End If
    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：呼び元にデータセットし戻る処理
    '	-----------------------------------------------------------------------------------------------
    Private Sub subOutData_Set()

        ' Reads the current row of the grid. For master values other than 4 nothing is copied and
        ' mblnOutFlag is left as it was.
        Select Case mintInMaster
            Case 4
                mblnOutFlag = True         '// 選択フラグセット
                '//選択項目格納
                mlngOutTENPO = CInt(dgvBody.CurrentRow.Cells(0).Value)
                mlngOutCD = CInt(dgvBody.CurrentRow.Cells(1).Value)
                mstrOutNM = CStr(dgvBody.CurrentRow.Cells(2).Value)
                ' Only mode 0 closes the form. In other modes the values are set and the form
                ' stays open.
                If mintInMode = 0 Then
                    Me.Close()
                End If

        End Select

    End Sub

    '	-----------------------------------------------------------------------------------------------

    ''add start 2014/02/06
    Private Sub subＣＳＶ書出処理()

        '//共通仮領域設定項目
        gobjCommDB.mstrCSV_Write_Title = "レジ集配信マスターＣＳＶ書出し"
        ' With the last-used flag at 1 the save dialog starts in the folder of the previous
        ' successful export; otherwise it starts in the configured CSV folder.
        If gintIniCSV_WRITE_Last = 1 Then
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATHLast
        Else
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATH
        End If
        gobjCommDB.mstrCSV_Write_Name = "レジ集配信MF(REGMF).csv"
        gobjCommDB.mstrCSV_Write_Filter = "CSVファイル(*.csv)|*.CSV"             'デフォルト
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".CSV"
        gobjCommDB.pfcCSV_Write_Main()
        Dim intFILE_INF As Integer = gobjCommDB.mintCSV_Write_Status   'ステータス

        '// ステータス（0:書込み終了、1:書込みキャンセル、2:ＣＳＶファイルではない（書込みキャンセル）、9:エラー発生（書込みキャンセル））
        If intFILE_INF = 0 Then
            CntFP.mcntFPstrMsg = "ＣＳＶ書出し中です。"
            CntFP.cntsubFP_Disp(5)
            ' The header and title lines are written before any data. A failure in either stops
            ' the export, and the last-used folder is then left unchanged.
            If fncCSV_Write_Head() = True Then
                If fncCSV_Write_Item() = True Then
                    CntFP.mcntFPstrMsg = "ＣＳＶ書出し終了しました。"
                    CntFP.cntsubFP_Disp(5)
                    ' The folder is saved only after every row is written. FormClosed then stores
                    ' it in the settings file.
                    gstrIniCSV_WRITE_PATHLast = gobjCommDB.mstrCSV_Write_Path
                End If
            End If
        ElseIf intFILE_INF = 1 Then
            MsgBox("ＣＳＶ書込み　キャンセル　されました。 ", 0, "キャンセル")   'キャンセル
        ElseIf intFILE_INF = 2 Then
            MsgBox("ＣＳＶ書込み　ＣＳＶではありません。 ", 0, "キャンセル")   'キャンセル
        Else
            MsgBox("ＣＳＶ書込み　エラーが検出されました。 ", 0, "キャンセル")  'エラー検出
        End If

    End Sub

    ''' <summary>
    ''' Writes the fixed heading line and then the column title line, and returns True only if both
    ''' writes succeed.
    ''' </summary>
    Private Function fncCSV_Write_Head() As Boolean

        Dim strBUFF As String

        strBUFF = "レジ集配信マスター(REGMF)" & vbCrLf

        ' This first write passes False, and every later write in this export passes True. All
        ' writes go through gobjCommDB under the program ID.
        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, False, strBUFF) = True Then  'ヘッダー書出し
            If fncCSV_Write_Title() = True Then
                fncCSV_Write_Head = True
            Else
                fncCSV_Write_Head = False
            End If
        Else
            MsgBox("ＣＳＶ書込みでエラーが発生しました")
            fncCSV_Write_Head = False
        End If

        Exit Function

    End Function

    Private Function fncCSV_Write_Title() As Boolean

        Dim strBUFF As String

        ' The title lists all 21 columns of cases 2 to 22 in SELECT order, whichever flag slots
        ' are enabled.
        strBUFF = " TENPO,CD,NM,OPEN_SW,PC_IP,TANMATU,JYUSIN_DIR,RECVDATE,RECVTIME,RECV,RECV_CNT,EODDATE,EODTIME,EOD,EOD_CNT,SEND_SW,SOSIN_DIR,SENDDATE,SENDTIME,SEND,SEND_CNT"

        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strBUFF) = True Then  'タイトル書出し
            fncCSV_Write_Title = True
        Else
            MsgBox("ＣＳＶ書込みでエラーが発生しました")
            fncCSV_Write_Title = False
        End If

        Exit Function

    End Function

    Private Function fncCSV_Write_Item() As Boolean

        Dim strBUFF As String
        Dim intCou2 As Integer
        Dim intCou As Integer
        Dim intColumnMAX As Integer

        ' Every column of gDBTable is written in table order, and each value is followed by a
        ' comma. A row holding 1, 2 and A becomes 1,2,A, with a trailing comma.
        intColumnMAX = gDBTable.Columns.Count
        intCou2 = 0
        ' Progress slot 0 holds the total row count and slot 1 the current row, and the panel is
        ' redrawn for each row.
        CntFP.mcntFPintPbar(0) = gDBTable.Rows.Count
        CntFP.mcntFPintPbar(1) = intCou2
        fncCSV_Write_Item = True
        For Each datrow As DataRow In gDBTable.Rows
            intCou2 = intCou2 + 1
            CntFP.mcntFPintPbar(1) = intCou2
            CntFP.cntsubFP_Disp(6)
            strBUFF = ""
            For intCou = 0 To intColumnMAX - 1
                strBUFF = strBUFF & datrow(intCou).ToString & ","
            Next
            ' The first failed row write shows a message, stops the loop and returns False.
            If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strBUFF) = True Then
            Else
                MsgBox("ＣＳＶ書込みでエラーが発生しました")
                fncCSV_Write_Item = False
                Exit Function
            End If

        Next
        Exit Function

    End Function

    ''' <summary>
    ''' gdtbTENPO gets its CD column, an Int32 primary key, and its CDNM column only while it has no
    ''' columns, so later calls refill the same shared table. gobjTenpo fills it for the configured
    ''' company.
    ''' </summary>
    Private Sub subGetTENPONM()

        Dim Column(0) As DataColumn

        If gdtbTENPO.Columns.Count = 0 Then
            Column(0) = gdtbTENPO.Columns.Add("CD", System.Type.GetType("System.Int32"))
            gdtbTENPO.PrimaryKey = Column
            gdtbTENPO.Columns.Add("CDNM", System.Type.GetType("System.String"))
        End If

        With gobjTenpo
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_DataGridIndex_Get(gdtbTENPO)
        End With

    End Sub

    ''' <summary>
    ''' Same pattern as subGetTENPONM for gdtbREGMF, filled by gobjRegmf for the configured company
    ''' and the given store.
    ''' </summary>
    Private Sub subGetREGMFNM(ByVal intCD As Integer)

        Dim Column(0) As DataColumn

        If gdtbREGMF.Columns.Count = 0 Then
            Column(0) = gdtbREGMF.Columns.Add("CD", System.Type.GetType("System.Int32"))
            gdtbREGMF.PrimaryKey = Column
            gdtbREGMF.Columns.Add("CDNM", System.Type.GetType("System.String"))
        End If

        With gobjRegmf
            .mintKaisya = gintIni会社
            .mintTenpo = intCD
            .fncSQL_DataTable_DataGridIndex_Get(gdtbREGMF)
        End With

    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：コンボボックス設定  
    '	-----------------------------------------------------------------------------------------------
    Public Sub subSETcob1()

        ' Both store combos share gdtbTENPO as their source and show its CDNM column.
        cboinPnl1_F.DataSource = gdtbTENPO
        cboinPnl1_T.DataSource = gdtbTENPO
        cboinPnl1_F.DisplayMember = "CDNM"
        cboinPnl1_T.DisplayMember = "CDNM"

        Exit Sub


    End Sub

    '	-----------------------------------------------------------------------------------------------
    '　機能：コンボボックス設定  
    '	-----------------------------------------------------------------------------------------------
    Public Sub subSETcob2()

        ' Both register combos share gdtbREGMF, which is filled only when a store is pinned.
        cboinPnl2_F.DataSource = gdtbREGMF
        cboinPnl2_T.DataSource = gdtbREGMF
        cboinPnl2_F.DisplayMember = "CDNM"
        cboinPnl2_T.DisplayMember = "CDNM"

        Exit Sub


    End Sub

    ''' <summary>
    ''' The selected index is used as a row index into gdtbTENPO, so the combo order must match the
    ''' table's row order. The code goes into the From box without leading zeros, and focus moves on
    ''' to the To box.
    ''' </summary>
    Private Sub cboinPnl1_F_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboinPnl1_F.SelectionChangeCommitted

        Dim drv As DataRow
        drv = gdtbTENPO.Rows(cboinPnl1_F.SelectedIndex)

        txtinPnl1_F.Text = Format(CLng(drv.Item("CD")), "####0")
        lblinPnl1_F.Text = drv.Item("NM").ToString

        txtinPnl1_T.Focus()

    End Sub

    Private Sub cboinPnl1_T_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboinPnl1_T.SelectionChangeCommitted

        Dim drv As DataRow
        drv = gdtbTENPO.Rows(cboinPnl1_T.SelectedIndex)

        txtinPnl1_T.Text = Format(CLng(drv.Item("CD")), "####0")
        lblinPnl1_T.Text = drv.Item("NM").ToString

    End Sub

    ''' <summary>
    ''' Leaving the box turns its text into a plain number and shows the looked-up store name. Empty
    ''' or non-numeric text becomes 0 through Val, and 00012 becomes 12.
    ''' </summary>
    Private Sub txtinPnl1_F_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtinPnl1_F.LostFocus

        Dim strNM As String = Nothing

        fncTENPO_GetNM(CInt(Val(txtinPnl1_F.Text)), strNM)
        '
        txtinPnl1_F.Text = Format(CInt(Val(txtinPnl1_F.Text)), "####0")
        lblinPnl1_F.Text = strNM

    End Sub

    Private Sub txtinPnl1_T_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtinPnl1_T.LostFocus

        Dim strNM As String = Nothing
        Dim F As Integer
        Dim T As Integer

        fncTENPO_GetNM(CInt(Val(txtinPnl1_T.Text)), strNM)
        '
        txtinPnl1_T.Text = Format(CInt(Val(txtinPnl1_T.Text)), "####0")
        lblinPnl1_T.Text = strNM

        ' A From above To, such as 500 and 100, only shows the message fetched by FncGET_MSG. The
        ' values stay, and a search then runs BETWEEN 500 AND 100, which only rows with a NULL
        ' store pass.
        F = CInt(txtinPnl1_F.Text)
        T = CInt(txtinPnl1_T.Text)
        If F > T Then
            If gobjCommDB.FncGET_MSG(16, 16) = True Then
                MsgBox(gobjCommDB.mstrMsg_1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The name comes back through strNM, read from gobjTenpo after fncTENPO_Check runs for the
    ''' configured company and the given code.
    ''' </summary>
    Private Function fncTENPO_GetNM(ByVal intCD As Integer, ByRef strNM As String) As Boolean

        Dim blnRTN As Boolean

        With gobjTenpo
            .mintKAISYA = gintIni会社
            .mintCD = intCD
            blnRTN = .fncTENPO_Check
            strNM = gobjTenpo.mstrTENPO_Name
        End With

    End Function

    Private Sub cboinPnl2_F_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboinPnl2_F.SelectionChangeCommitted

        Dim drv As DataRow
        ' The row is located by the same index assumption as the store combos, but in gdtbREGMF.
        drv = gdtbREGMF.Rows(cboinPnl2_F.SelectedIndex)

        txtinPnl2_F.Text = Format(CLng(drv.Item("CD")), "####0")
        lblinPnl2_F.Text = drv.Item("NM").ToString

        txtinPnl2_T.Focus()

    End Sub

    Private Sub cboinPnl2_T_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboinPnl2_T.SelectionChangeCommitted

        Dim drv As DataRow
        drv = gdtbREGMF.Rows(cboinPnl2_T.SelectedIndex)

        txtinPnl2_T.Text = Format(CLng(drv.Item("CD")), "####0")
        lblinPnl2_T.Text = drv.Item("NM").ToString


    End Sub

    Private Sub txtinPnl2_F_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtinPnl2_F.LostFocus

        Dim strNM As String = Nothing

        ' Normalises the register From box and shows its name, in the same way as the store box.
        fncREGMF_GetNM(CInt(Val(txtinPnl2_F.Text)), strNM)
        '
        txtinPnl2_F.Text = Format(CInt(Val(txtinPnl2_F.Text)), "####0")
        lblinPnl2_F.Text = strNM

    End Sub

    Private Sub txtinPnl2_T_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtinPnl2_T.LostFocus

        Dim strNM As String = Nothing
        Dim F As Integer
        Dim T As Integer

        fncREGMF_GetNM(CInt(Val(txtinPnl2_T.Text)), strNM)
        '
        txtinPnl2_T.Text = Format(CInt(Val(txtinPnl2_T.Text)), "####0")
        lblinPnl2_T.Text = strNM

        ' The register range gets the same From-above-To message as the store range and is
        ' likewise left unchanged.
        F = CInt(txtinPnl2_F.Text)
        T = CInt(txtinPnl2_T.Text)
        If F > T Then
            If gobjCommDB.FncGET_MSG(16, 16) = True Then
                MsgBox(gobjCommDB.mstrMsg_1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The register lookup always uses the processing-store setting as the store, never the store
    ''' typed in the range boxes, and returns the name through strNM.
    ''' </summary>
    Private Function fncREGMF_GetNM(ByVal intCD As Integer, ByRef strNM As String) As Boolean

        Dim blnRTN As Boolean

        With gobjRegmf
            .mintKaisya = gintIni会社
            .mintTenpo = gintIni処理店舗
            .mintCd = intCD
            blnRTN = .fncRegmf_Check
            strNM = gobjRegmf.mstrRegmf_Name
        End With

    End Function

End Class
