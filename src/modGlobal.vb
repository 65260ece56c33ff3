''' <summary>
''' The program's globals: the shared objects and the settings copied from the settings file.
''' </summary>
Module modGlobal

    ''' <summary>
    ''' This is the instance mFrmRptPrint reads for the print sequence and the PDF file name.
    ''' </summary>
    Public gobjCommDB As New clsCommDB.clsCommDB
    Public gobjTenpo As New clsTenpo
    ''' <summary>
    ''' clsRegmf creates its own clsCommDB in mobjcommDB, which shares no state with gobjCommDB.
    ''' </summary>
    Public gobjRegmf As New clsRegmf
    Public gDBTable As DataTable                        '検索結果
    Public gdtbTENPO As New DataTable                   '店舗コンボ用
    Public gdtbREGMF As New DataTable                   'レジコンボ用
    ''' <summary>
    ''' This stays Nothing until the program assigns a panel.
    ''' </summary>
    Public gcntFP As cntFkeyPanel86.cntFkeyPanel86
    ''' <summary>
    ''' mFrmRptPrint acts only on 1, 2 and 3. Any other value leaves the form open and empty.
    ''' </summary>
    Public gintPrintType As Integer                     '1:表示 2:即印字 3:ＰＤＦ

    Public gstrPGMID As String
    Public gstrVER As String = "1.0.0"
    Public gstrAPL_PATH As String
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer

    ''' <summary>
    ''' These are typed counterparts of 初期設定's text values. Nothing here converts or fills them.
    ''' </summary>
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Long
    Public gintInt複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer

End Module
