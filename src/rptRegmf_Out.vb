' Prints a list report with ActiveReports from the rows of the shared table gDBTable, one detail
' band per row. The constructor loads the layout and binds section and control references by
' position. DataInitialize then registers the field names, fills the header fields from shared
' globals and sets the progress bar maximum. The engine then calls FetchData repeatedly: each call
' formats one row into Fields, advances the row index mintI and the progress bar, and sets EOF
' once the index passes the row count captured at construction. Detail_Format runs for each
' printed detail to add a bookmark and alternate the background shade.
Option Strict Off
Option Explicit On
Imports System.Data.OracleClient
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Public Class RptRegmf_Out

    Inherits ActiveReport
    ''' <summary>
    ''' Zero-based index of the next gDBTable row FetchData will read. It starts at the Integer
    ''' default 0 and is only ever increased, by one per fetched row, so it also equals the number
    ''' of rows fetched so far.
    ''' </summary>
    Private mintI As Integer                    '行（ヘッダー、（１行ごとの）明細、フッターの何行目かを知るため。
    ''' <summary>
    ''' Counter for the alternating shading in Detail_Format. Starting at 1 leaves the first detail
    ''' unshaded and shades every second one, counted across the whole report rather than per page.
    ''' </summary>
    Dim i As Integer = 1

    Private mintGyo As Integer              'Detailセクションの行カウンタ
    Private mintDataMax As Integer          '印刷するデータ数（＝全データ数）。
    ''' <summary>
    ''' This initializer runs when the instance is created, right after MyBase.New() and before
    ''' InitializeReport, so gDBTable must already be filled then. Rows added to the table later lie
    ''' beyond the EOF test in FetchData and are not printed. The same value becomes the progress
    ''' bar maximum.
    ''' </summary>
    Private mintDitailMax As Integer = gDBTable.Rows.Count              '１枚の帳票に印刷するデータ数。
    Private mintMaxPage As Integer          'MAXページ数
    Private mintPage As Integer             'ページ数カウント用

    Private mbln1LinePrint As Boolean

    ''' <summary>
    ''' Order matters here: the base constructor runs first, then the field initializers (which read
    ''' gDBTable), then InitializeReport. InitializeReport must finish before any report event so
    ''' that the section and control references are set.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeReport()

        'プロパティの初期化
        mintGyo = 0

    End Sub

    ''' <summary>
    ''' The section fields start as Nothing and receive the sections of the loaded layout in
    ''' InitializeReport. Because they are WithEvents, assigning Detail there is what attaches
    ''' Detail_Format to that section's Format event.
    ''' </summary>
    Private WithEvents ReportHeader As DataDynamics.ActiveReports.ReportHeader = Nothing
    Public WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GroupKUBN As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    Private WithEvents ReportFooter As DataDynamics.ActiveReports.ReportFooter = Nothing

#Region " ActiveReports デザイナにより生成されたコード "
    Private LineHead As DataDynamics.ActiveReports.Line
    Private txtHead As DataDynamics.ActiveReports.TextBox
    Private lblDATE As DataDynamics.ActiveReports.Label
    Private Label1 As DataDynamics.ActiveReports.Label
    Private Label3 As DataDynamics.ActiveReports.Label
    Private Label4 As DataDynamics.ActiveReports.Label
    Private txtPGMID As DataDynamics.ActiveReports.TextBox
    Private txtVer As DataDynamics.ActiveReports.TextBox
    Private txtSEQ As DataDynamics.ActiveReports.TextBox
    Private txtPage As DataDynamics.ActiveReports.TextBox
    Private txtTotalPage As DataDynamics.ActiveReports.TextBox
    Private Label5 As DataDynamics.ActiveReports.Label
    Private Label6 As DataDynamics.ActiveReports.Label
    Private Line1 As DataDynamics.ActiveReports.Line
    Private Label10 As DataDynamics.ActiveReports.Label
    Private Label13 As DataDynamics.ActiveReports.Label
    Private Label24 As DataDynamics.ActiveReports.Label
    Private Label27 As DataDynamics.ActiveReports.Label
    Private Label32 As DataDynamics.ActiveReports.Label
    Private Label33 As DataDynamics.ActiveReports.Label
    Private Label34 As DataDynamics.ActiveReports.Label
    Private Label35 As DataDynamics.ActiveReports.Label
    Private Label36 As DataDynamics.ActiveReports.Label
    Private Label37 As DataDynamics.ActiveReports.Label
    Private Label38 As DataDynamics.ActiveReports.Label
    Private Label39 As DataDynamics.ActiveReports.Label
    Private Label40 As DataDynamics.ActiveReports.Label
    Private Label41 As DataDynamics.ActiveReports.Label
    Private Label42 As DataDynamics.ActiveReports.Label
    Private Label43 As DataDynamics.ActiveReports.Label
    Private Label44 As DataDynamics.ActiveReports.Label
    Private Label45 As DataDynamics.ActiveReports.Label
    Private Label46 As DataDynamics.ActiveReports.Label
    Private Label47 As DataDynamics.ActiveReports.Label
    Private Label48 As DataDynamics.ActiveReports.Label
    Private Label7 As DataDynamics.ActiveReports.Label
    Private Label8 As DataDynamics.ActiveReports.Label
    Private Label9 As DataDynamics.ActiveReports.Label
    Private Label11 As DataDynamics.ActiveReports.Label
    Private Label12 As DataDynamics.ActiveReports.Label
    Private Label14 As DataDynamics.ActiveReports.Label
    Private Label15 As DataDynamics.ActiveReports.Label
    Private Label16 As DataDynamics.ActiveReports.Label
    Private Label17 As DataDynamics.ActiveReports.Label
    Private Label18 As DataDynamics.ActiveReports.Label
    Private Label19 As DataDynamics.ActiveReports.Label
    Private Label20 As DataDynamics.ActiveReports.Label
    Private Label21 As DataDynamics.ActiveReports.Label
    Private Label22 As DataDynamics.ActiveReports.Label
    Private Label23 As DataDynamics.ActiveReports.Label
    Private Label25 As DataDynamics.ActiveReports.Label
    Private Label26 As DataDynamics.ActiveReports.Label
    Private Label28 As DataDynamics.ActiveReports.Label
    Private Label29 As DataDynamics.ActiveReports.Label
    Private Label30 As DataDynamics.ActiveReports.Label
    Private Label31 As DataDynamics.ActiveReports.Label
    Private lblTENPO As DataDynamics.ActiveReports.Label
    Private lblNM As DataDynamics.ActiveReports.Label
    Private lblOPEN_SW As DataDynamics.ActiveReports.Label
    Private lblPC_IP As DataDynamics.ActiveReports.Label
    Private lblCD As DataDynamics.ActiveReports.Label
    Private lblTANMATU As DataDynamics.ActiveReports.Label
    Private lblJYUSIN_DIR As DataDynamics.ActiveReports.Label
    Private lblRECVDATE As DataDynamics.ActiveReports.Label
    Private lblRECVTIME As DataDynamics.ActiveReports.Label
    Private lblRECV As DataDynamics.ActiveReports.Label
    Private lblRECV_CNT As DataDynamics.ActiveReports.Label
    Private lblEODDATE As DataDynamics.ActiveReports.Label
    Private lblEODTIME As DataDynamics.ActiveReports.Label
    Private lblEOD As DataDynamics.ActiveReports.Label
    Private lblEOD_CNT As DataDynamics.ActiveReports.Label
    Private lblSEND_SW As DataDynamics.ActiveReports.Label
    Private lblSOSIN_DIR As DataDynamics.ActiveReports.Label
    Private lblSENDDATE As DataDynamics.ActiveReports.Label
    Private lblSENDTIME As DataDynamics.ActiveReports.Label
    Private lblSEND As DataDynamics.ActiveReports.Label
    Private lblSEND_CNT As DataDynamics.ActiveReports.Label
    Private txtGURKEI As DataDynamics.ActiveReports.TextBox
    Private Label2 As DataDynamics.ActiveReports.Label
    Private TextBox As DataDynamics.ActiveReports.TextBox
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    Private Label As DataDynamics.ActiveReports.Label
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    'メモ: 以下のプロシージャは ActiveReports デザイナで必要です。
    'デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    Public Sub InitializeReport()
        ' Loads the layout from the embedded resource with this name, looked up through the
        ' assembly of Me.GetType. Every section and control lookup below reads the loaded layout,
        ' so this call must come first.
        Me.LoadLayout(Me.GetType, "frmREGMF_Out.RptRegmf_Out.rpx")
        ' Sections are fetched by name, so each string must match a section name in the layout,
        ' and the CType requires that section to be of the stated kind.
        Me.ReportHeader = CType(Me.Sections("ReportHeader"), DataDynamics.ActiveReports.ReportHeader)
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeader1 = CType(Me.Sections("GroupHeader1"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupKUBN = CType(Me.Sections("GroupKUBN"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        Me.ReportFooter = CType(Me.Sections("ReportFooter"), DataDynamics.ActiveReports.ReportFooter)
        ' Controls are bound by position in each section's Controls collection, not by name.
        ' Adding, removing or reordering controls in the layout shifts these indexes, and a
        ' control of another type at an index makes CType throw. For example, PageHeader control 9
        ' must be a TextBox to become txtPage.
        Me.LineHead = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.Line)
        Me.txtHead = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.lblDATE = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.Label)
        Me.Label1 = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.Label)
        Me.Label3 = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.Label)
        Me.Label4 = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.Label)
        Me.txtPGMID = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtVer = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtSEQ = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtPage = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtTotalPage = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.Label5 = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.Label)
        Me.Label6 = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.Label)
        Me.Line1 = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.Line)
        Me.Label10 = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.Label)
        Me.Label13 = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.Label)
        Me.Label24 = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.Label)
        Me.Label27 = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.Label)
        Me.Label32 = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.Label)
        Me.Label33 = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.Label)
        Me.Label34 = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.Label)
        Me.Label35 = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.Label)
        Me.Label36 = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.Label)
        Me.Label37 = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.Label)
        Me.Label38 = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.Label)
        Me.Label39 = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.Label)
        Me.Label40 = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.Label)
        Me.Label41 = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.Label)
        Me.Label42 = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.Label)
        Me.Label43 = CType(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.Label)
        Me.Label44 = CType(Me.PageHeader.Controls(30), DataDynamics.ActiveReports.Label)
        Me.Label45 = CType(Me.PageHeader.Controls(31), DataDynamics.ActiveReports.Label)
        Me.Label46 = CType(Me.PageHeader.Controls(32), DataDynamics.ActiveReports.Label)
        Me.Label47 = CType(Me.PageHeader.Controls(33), DataDynamics.ActiveReports.Label)
        Me.Label48 = CType(Me.PageHeader.Controls(34), DataDynamics.ActiveReports.Label)
        Me.Label7 = CType(Me.GroupHeader1.Controls(0), DataDynamics.ActiveReports.Label)
        Me.Label8 = CType(Me.GroupHeader1.Controls(1), DataDynamics.ActiveReports.Label)
        Me.Label9 = CType(Me.GroupHeader1.Controls(2), DataDynamics.ActiveReports.Label)
        Me.Label11 = CType(Me.GroupHeader1.Controls(3), DataDynamics.ActiveReports.Label)
        Me.Label12 = CType(Me.GroupHeader1.Controls(4), DataDynamics.ActiveReports.Label)
        Me.Label14 = CType(Me.GroupHeader1.Controls(5), DataDynamics.ActiveReports.Label)
        Me.Label15 = CType(Me.GroupHeader1.Controls(6), DataDynamics.ActiveReports.Label)
        Me.Label16 = CType(Me.GroupHeader1.Controls(7), DataDynamics.ActiveReports.Label)
        Me.Label17 = CType(Me.GroupHeader1.Controls(8), DataDynamics.ActiveReports.Label)
        Me.Label18 = CType(Me.GroupHeader1.Controls(9), DataDynamics.ActiveReports.Label)
        Me.Label19 = CType(Me.GroupHeader1.Controls(10), DataDynamics.ActiveReports.Label)
        Me.Label20 = CType(Me.GroupHeader1.Controls(11), DataDynamics.ActiveReports.Label)
        Me.Label21 = CType(Me.GroupHeader1.Controls(12), DataDynamics.ActiveReports.Label)
        Me.Label22 = CType(Me.GroupHeader1.Controls(13), DataDynamics.ActiveReports.Label)
        Me.Label23 = CType(Me.GroupHeader1.Controls(14), DataDynamics.ActiveReports.Label)
        Me.Label25 = CType(Me.GroupHeader1.Controls(15), DataDynamics.ActiveReports.Label)
        Me.Label26 = CType(Me.GroupHeader1.Controls(16), DataDynamics.ActiveReports.Label)
        Me.Label28 = CType(Me.GroupHeader1.Controls(17), DataDynamics.ActiveReports.Label)
        Me.Label29 = CType(Me.GroupHeader1.Controls(18), DataDynamics.ActiveReports.Label)
        Me.Label30 = CType(Me.GroupHeader1.Controls(19), DataDynamics.ActiveReports.Label)
        Me.Label31 = CType(Me.GroupHeader1.Controls(20), DataDynamics.ActiveReports.Label)
        ' Detail controls 0 to 20 become the 21 labels that show one row. Detail_Format reads
        ' lblTENPO, lblNM and lblCD through these references, so those three must stay at indexes
        ' 0, 1 and 4.
        Me.lblTENPO = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.Label)
        Me.lblNM = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.Label)
        Me.lblOPEN_SW = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.Label)
        Me.lblPC_IP = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.Label)
        Me.lblCD = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.Label)
        Me.lblTANMATU = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.Label)
        Me.lblJYUSIN_DIR = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.Label)
        Me.lblRECVDATE = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Label)
        Me.lblRECVTIME = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.Label)
        Me.lblRECV = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.Label)
        Me.lblRECV_CNT = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.Label)
        Me.lblEODDATE = CType(Me.Detail.Controls(11), DataDynamics.ActiveReports.Label)
        Me.lblEODTIME = CType(Me.Detail.Controls(12), DataDynamics.ActiveReports.Label)
        Me.lblEOD = CType(Me.Detail.Controls(13), DataDynamics.ActiveReports.Label)
        Me.lblEOD_CNT = CType(Me.Detail.Controls(14), DataDynamics.ActiveReports.Label)
        Me.lblSEND_SW = CType(Me.Detail.Controls(15), DataDynamics.ActiveReports.Label)
        Me.lblSOSIN_DIR = CType(Me.Detail.Controls(16), DataDynamics.ActiveReports.Label)
        Me.lblSENDDATE = CType(Me.Detail.Controls(17), DataDynamics.ActiveReports.Label)
        Me.lblSENDTIME = CType(Me.Detail.Controls(18), DataDynamics.ActiveReports.Label)
        Me.lblSEND = CType(Me.Detail.Controls(19), DataDynamics.ActiveReports.Label)
        Me.lblSEND_CNT = CType(Me.Detail.Controls(20), DataDynamics.ActiveReports.Label)
        ' GroupKUBN is cast as a GroupFooter, so the layout section with that name must be a
        ' footer section, with a TextBox first and a Label second.
        Me.txtGURKEI = CType(Me.GroupKUBN.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.Label2 = CType(Me.GroupKUBN.Controls(1), DataDynamics.ActiveReports.Label)
        ' These four ReportFooter controls are bound even though DataInitialize makes that section
        ' invisible, so they stay out of the output unless Visible is set back to True.
        Me.TextBox = CType(Me.ReportFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox1 = CType(Me.ReportFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Label = CType(Me.ReportFooter.Controls(2), DataDynamics.ActiveReports.Label)
        Me.TextBox2 = CType(Me.ReportFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
    End Sub
#End Region

    '=== ReportStart ===========================================================
    '   帳票実行(印刷)開始時に実行される。(最初の1回のみ)
    '   =======================================================================

    Private Sub RptRegmf_Out_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize
        'Fieldsコレクションには、レイアウト上で使用できるすべてのフィールドが含

        ' まれます。
        'フィールドを追加する場合はFields.add("フィールド名")としてください。
        Fields.Add("PGMID")       'サブリスト エリア用

        Fields.Add("VER")       'サブリスト エリア用

        Fields.Add("SEQ")       'サブリスト エリア用
        Fields.Add("DATE")
        ' The names from TENPO onward match the gDBTable column names one to one. Each is
        ' registered here so that FetchData can assign its value for every row.
        Fields.Add("TENPO")
        Fields.Add("CD")
        Fields.Add("NM")
        Fields.Add("OPEN_SW")
        Fields.Add("PC_IP")
        Fields.Add("TANMATU")
        Fields.Add("JYUSIN_DIR")
        Fields.Add("RECVDATE")
        Fields.Add("RECVTIME")

        Fields.Add("RECV")       'サブリスト エリア用
        Fields.Add("RECV_CNT")
        Fields.Add("EODDATE")
        Fields.Add("EODTIME")

        Fields.Add("EOD")       'サブリスト エリア用
        Fields.Add("EOD_CNT")
        Fields.Add("SEND_SW")
        Fields.Add("SOSIN_DIR")
        Fields.Add("SENDDATE")
        Fields.Add("SENDTIME")
        Fields.Add("SEND")       'サブリスト エリア用
        Fields.Add("SEND_CNT")

        ' Resetting here ties the page and line counters to the start of each data initialization.
        mintPage = 0
        mintGyo = 0                     'Gyo=0からカウント開始

        mbln1LinePrint = True

        'ヘッダーセクション"Ｈ"にデータを設定
        Fields("PGMID").Value = gstrPGMID
        ' PGMID, VER and SEQ are set once here and FetchData never changes them, so they keep
        ' these values for the whole run. The SEQ picture "#######0" drops leading zeros but still
        ' prints a zero: 42 gives "42" and 0 gives "0".
        Fields("VER").Value = gstrVER

        ' 印刷SEQ（連番）処理
        ' モジュールその他で設定された印刷順の連番を取得し、設定する

        Fields("SEQ").Value = Format(gobjCommDB.mintPrintSEQ_999, "#######0")

        ' Now is read once, at data initialization, so every page carries the same print time. The
        ' Japanese characters around the date and time pattern print as literal text.
        Fields("DATE").Value = Format(Now, "印字日時 : yyyy年MM月dd日 HH:mm:ss")

        'プログレスバーの最大値設定
        gcntFP.mcntFPintPbar(0) = mintDitailMax

        ' Hiding ReportFooter before any data is fetched keeps its four text boxes out of the
        ' output for the whole run.
        Me.ReportFooter.Visible = False
    End Sub

    '=== ReportFetchData =======================================================
    '   各行のデータ実行(印刷)開始時に実行される。
    '   =======================================================================

    Private Sub RptRegmf_Out_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles MyBase.FetchData
        ' Setting EOF to False tells the engine that another record follows, and setting it to
        ' True ends the detail data. The engine keeps calling this handler until EOF is True.
        Dim datDataRow As DataRow

        ' For example, with 3 rows mintDitailMax is 3, so indexes 0, 1 and 2 pass because none is
        ' greater than 2. On the fourth call mintI is 3, 3 > 2 holds, and EOF is set. With an
        ' empty table the first call already finds 0 > -1, so no detail prints.
        If mintI > mintDitailMax - 1 Then
            eArgs.EOF = True
        Else

            ' The test above keeps mintI below the row count taken at construction. Rows(mintI)
            ' would throw if the table held fewer rows by now.
            datDataRow = gDBTable.Rows(mintI)

            'データテーブルの文字列を印刷イメージに。以下フィールド毎に記載

            Fields("TENPO").Value = Format(datDataRow.Item("TENPO"), "####0")
            ' Numeric columns use "#" placeholders with a single trailing "0", so a value prints
            ' without leading zeros yet zero still prints. For example, CD 7 gives "7" and CD 0
            ' gives "0"; TENPO above works the same way.
            Fields("CD").Value = Format(datDataRow.Item("CD"), "###0")
            ' Text columns go through ToString, so a DBNull value prints as an empty string.
            Fields("NM").Value = datDataRow.Item("NM").ToString
            ' Flag columns use the one-digit picture "0": 1 prints "1", and a fractional value
            ' would be rounded to a whole number.
            Fields("OPEN_SW").Value = Format(datDataRow.Item("OPEN_SW"), "0")
            Fields("PC_IP").Value = datDataRow.Item("PC_IP").ToString
            Fields("TANMATU").Value = datDataRow.Item("TANMATU").ToString
            Fields("JYUSIN_DIR").Value = datDataRow.Item("JYUSIN_DIR").ToString
            ' A numeric date value is shaped by the picture, with "/" copied as a literal. For
            ' example, 12345678 becomes "1234/56/78", and a shorter number is padded with leading
            ' zeros, so 345678 becomes "0034/56/78".
            Fields("RECVDATE").Value = Format(datDataRow.Item("RECVDATE"), "0000/00/00")
            ' Times are shaped the same way with "00:00": 930 becomes "09:30" and 1545 becomes
            ' "15:45".
            Fields("RECVTIME").Value = Format(datDataRow.Item("RECVTIME"), "00:00")
            Fields("RECV").Value = Format(datDataRow.Item("RECV"), "0")
            ' Count columns use "###0": 1234 prints "1234" and 0 prints "0".
            Fields("RECV_CNT").Value = Format(datDataRow.Item("RECV_CNT"), "###0")
            Fields("EODDATE").Value = Format(datDataRow.Item("EODDATE"), "0000/00/00")
            Fields("EODTIME").Value = Format(datDataRow.Item("EODTIME"), "00:00")
            Fields("EOD").Value = Format(datDataRow.Item("EOD"), "0")
            Fields("EOD_CNT").Value = Format(datDataRow.Item("EOD_CNT"), "###0")
            Fields("SEND_SW").Value = Format(datDataRow.Item("SEND_SW"), "0")
            Fields("SOSIN_DIR").Value = datDataRow.Item("SOSIN_DIR").ToString
            Fields("SENDDATE").Value = Format(datDataRow.Item("SENDDATE"), "0000/00/00")
            Fields("SENDTIME").Value = Format(datDataRow.Item("SENDTIME"), "00:00")
            Fields("SEND").Value = Format(datDataRow.Item("SEND"), "0")
            Fields("SEND_CNT").Value = Format(datDataRow.Item("SEND_CNT"), "###0")

            '1行毎のドットカウント
            mintI = mintI + 1
            ' mintI is increased before it is reported, so after the last row the progress bar's
            ' current value equals mintDitailMax, the maximum set in DataInitialize. For example,
            ' the third of 3 rows sets it to 3.
            gcntFP.mcntFPintPbar(1) = mintI

            'サブリスト処理
            gcntFP.cntsubFP_Disp(6)

            'データの設定が完了したら、EOFをFalseに設定。
            'Trueであれば、印刷が終了する。
            eArgs.EOF = False
        End If
    End Sub

    ''' <summary>
    ''' The labels are read here as they stand for the current detail. The bookmark text wraps TENPO
    ''' in parentheses, follows it with CD, and puts NM in parentheses after a backslash. For
    ''' example, TENPO "12", CD "34" and NM "ABC" give "(12)34\(ABC)", and ActiveReports treats the
    ''' backslash as a level separator in the bookmark tree.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        'ブックマーク出力
        '※当構文はセクションサイズがゼロの場合にブックマークのADDは無効となる
        '　(内部的に　mCurSubReport.Document.FormattingOK（？）をチェックしているため？）
        Detail.AddBookmark("(" + Me.lblTENPO.Text + ")" + Me.lblCD.Text + "\" + "(" + Me.lblNM.Text + ")")

        '交互に背景色を設定
        If i Mod 2 = 0 Then
            ' Even counter values, that is the second, fourth and later details, get the
            ' WhiteSmoke shade.
            Detail.BackColor = Color.WhiteSmoke
        Else
            ' Nothing assigns an empty Color, so odd-numbered details get no fill color of their
            ' own.
            Detail.BackColor = Nothing
        End If
        ' The counter advances after the color is chosen, so the next detail gets the other shade.
        ' Because it is never set back, the pattern continues across page breaks.
        i += 1

    End Sub

End Class
