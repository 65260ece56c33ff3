Namespace clsCommDB

    ''' <summary>
    ''' The settings file's values, one element per value, all kept as text.
    ''' </summary>
    Public Class 初期設定
        ''' <summary>
        ''' XmlSerializer writes each property as an element of the same name. Every value is held
        ''' as text, and any conversion is left to the code that reads it.
        ''' </summary>
        Public Property Xml会社 As String
        Public Property Xml店舗 As String
        Public Property Xml名称 As String
        Public Property Xml端末 As String
        Public Property Xml端末名称 As String
        Public Property Xml担当者 As String
        Public Property Xml複数起動 As String
        ''' <summary>
        ''' pfcDBOpen passes this value unchanged as the Oracle connection string.
        ''' </summary>
        Public Property Xmlオラクル As String
        Public Property XmlCSV_READ_PATH As String
        Public Property XmlCSV_READ_PATHLast As String
        Public Property XmlCSV_READ_Last As String
        Public Property XmlCSV_WRITE_PATH As String
        Public Property XmlCSV_WRITE_PATHLast As String
        Public Property XmlCSV_WRITE_Last As String
        Public Property XmlEXCEL_PATH As String
        Public Property XmlPDF_PATH As String
        Public Property XmlLOG_PATH As String
        Public Property XmlLOG As String
        Public Property Xml端末Level As String
        Public Property Xml担当Level As String
        Public Property XmlメンテMode As String
        Public Property Xml実行チェック As String
        Public Property XmlSuperPassWord As String
        Public Property XmlPrintNo As String
        Public Property Xml検索 As String
        Public Property Xml処理店舗 As String
    End Class

    ''' <summary>
    ''' The common library: settings file, database connection, date, file choice, CSV lines and
    ''' messages.
    ''' </summary>
    Public Class clsCommDB

        ''' <summary>
        ''' This name is combined with mstrPATH, so mstrPATH must be set before pfc共通開始 or psb共通終了;
        ''' Path.Combine throws on Nothing.
        ''' </summary>
        Public Const mstrXML_FILE As String = "Setting.xml"

        Public mstrPATH As String
        ''' <summary>
        ''' pfc共通開始 replaces this object as a whole on each successful load. Until then every
        ''' property is Nothing, so saving first writes a file with no values.
        ''' </summary>
        Public Xml初期設定 As New 初期設定
        Public mstrLOG_Path As String
        Public mstrMs_Log As String
        ''' <summary>
        ''' This starts as an unopened connection with no connection string. pfcDBOpen replaces it,
        ''' and pfcGetSysdate and FncGET_MSG need it open.
        ''' </summary>
        Public mcnnMate As New OracleConnection()
        ''' <summary>
        ''' These come from the database clock, not the local one. As Integers they lose leading
        ''' zeros, so a time of 00:05:09 is stored as 509.
        ''' </summary>
        Public mintSYSDATE As Integer                       'yyyyMMdd
        Public mintSYSDATE_Time As Integer                  'HHmmss
        Public mstrMsg_1 As String
        ''' <summary>
        ''' mFrmRptPrint advances this with Mod 999 + 1: 0 becomes 1, 998 becomes 999, and 999 wraps
        ''' back to 1.
        ''' </summary>
        Public mintPrintSEQ_999 As Integer                  '印刷SEQ（1～999）

        Public mstrCSV_Write_Title As String
        Public mstrCSV_Write_Path As String
        Public mstrCSV_Write_Name As String
        Public mstrCSV_Write_Filter As String
        ''' <summary>
        ''' This is compared with the chosen file's extension after ToUpper, so it must be written
        ''' in upper case with its dot, e.g. ".CSV"; ".csv" would always give status 2.
        ''' </summary>
        Public mstrCSV_Write_Filter_Chk As String
        Public mstrCSV_Write_File_Name As String
        ''' <summary>
        ''' 0: chosen, 1: cancelled, 2: wrong extension, 9: error.
        ''' </summary>
        Public mintCSV_Write_Status As Integer

        ''' <summary>
        ''' One serializer per instance serves both the load and the save.
        ''' </summary>
        Private ReadOnly mxmlSerializer As New Xml.Serialization.XmlSerializer(GetType(初期設定))

        '	-------------------------------------------------------------------------------------------
        '　機能：共通開始（設定ファイル読込み）
        '	-------------------------------------------------------------------------------------------
        Public Function pfc共通開始() As Boolean
            Try
                Using sr As New StreamReader(Path.Combine(mstrPATH, mstrXML_FILE))
                    Xml初期設定 = CType(mxmlSerializer.Deserialize(sr), 初期設定)
                End Using
            Catch ex As Exception
                ' Any failure, such as a missing file or bad XML, keeps the previous settings and
                ' leaves mstrLOG_Path and mstrMs_Log unchanged.
                Return False
            End Try
            mstrLOG_Path = Xml初期設定.XmlLOG_PATH
            mstrMs_Log = Xml初期設定.XmlLOG
            Return True
        End Function

        '	-------------------------------------------------------------------------------------------
        '　機能：共通終了（設定ファイル書込み）
        '	-------------------------------------------------------------------------------------------
        Public Sub psb共通終了()
            ' This overwrites the whole file with the current settings. With no Try here, an IO
            ' error reaches the caller.
            Using sw As New StreamWriter(Path.Combine(mstrPATH, mstrXML_FILE))
                mxmlSerializer.Serialize(sw, Xml初期設定)
            End Using
        End Sub

        Public Function pfcDBOpen() As Boolean
            Try
                ' If the connection string itself is rejected, mcnnMate keeps the previous
                ' connection. If only Open fails, mcnnMate holds the new, closed one.
                mcnnMate = New OracleConnection(Xml初期設定.Xmlオラクル)
                mcnnMate.Open()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Sub pfcGetSysdate()
            Dim strNow As String = CStr(New OracleCommand("SELECT TO_CHAR(CURRENT_TIMESTAMP,'YYYYMMDDHH24MISS') FROM DUAL", mcnnMate).ExecuteScalar())
            ' The 14-character result splits into the first 8 characters, the date, and the last
            ' 6, the time.
            mintSYSDATE = CInt(strNow.Substring(0, 8))
            mintSYSDATE_Time = CInt(strNow.Substring(8))
        End Sub

        '	-------------------------------------------------------------------------------------------
        '　機能：書出しファイル選択（mintCSV_Write_Status にステータス）
        '	-------------------------------------------------------------------------------------------
        Public Sub pfcCSV_Write_Main()
            Try
                Using dlg As New SaveFileDialog()
                    dlg.Title = mstrCSV_Write_Title
                    dlg.InitialDirectory = mstrCSV_Write_Path
                    dlg.FileName = mstrCSV_Write_Name
                    dlg.Filter = mstrCSV_Write_Filter
                    ' A cancel is reported as 1 before the extension is looked at.
                    If dlg.ShowDialog() <> DialogResult.OK Then
                        mintCSV_Write_Status = 1
                    ElseIf Path.GetExtension(dlg.FileName).ToUpper() <> mstrCSV_Write_Filter_Chk Then
                        mintCSV_Write_Status = 2
                    Else
                        mstrCSV_Write_File_Name = dlg.FileName
                        ' The folder is remembered, so the next dialog opens where the last file
                        ' was saved.
                        mstrCSV_Write_Path = Path.GetDirectoryName(dlg.FileName)
                        mintCSV_Write_Status = 0
                    End If
                End Using
            Catch ex As Exception
                ' This also covers a Filter string in the wrong format, which SaveFileDialog
                ' rejects with an exception.
                mintCSV_Write_Status = 9
            End Try
        End Sub

        '	-------------------------------------------------------------------------------------------
        '　機能：ＣＳＶ１行書出し（blnAppend = False で新規ファイル）
        '	-------------------------------------------------------------------------------------------
        Public Function pfcCSV_Write_Item(ByVal strPGMID As String, ByVal blnAppend As Boolean, ByVal strBUFF As String) As Boolean
            Try
                ' The file is opened and closed for each line. blnAppend = False creates the file
                ' or empties it, so only the first line of a file should pass False.
                Using sw As New StreamWriter(mstrCSV_Write_File_Name, blnAppend, Text.Encoding.GetEncoding("shift_jis"))
                    sw.WriteLine(strBUFF)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        '	-------------------------------------------------------------------------------------------
        '　機能：メッセージ取得（最初のメッセージを mstrMsg_1 に）
        '	-------------------------------------------------------------------------------------------
        Public Function FncGET_MSG(ByVal intMSG_F As Integer, ByVal intMSG_T As Integer) As Boolean
            ' Several codes may match, but only the first row by CD is used.
            Dim cmd As New OracleCommand("SELECT MSG FROM MSGMF WHERE CD BETWEEN :MSG_F AND :MSG_T ORDER BY CD", mcnnMate)
            cmd.Parameters.AddWithValue("MSG_F", intMSG_F)
            cmd.Parameters.AddWithValue("MSG_T", intMSG_T)
            Return pfcScalar_Text(cmd, mstrMsg_1)
        End Function

        ''' <summary>
        ''' Runs cmd and puts its first value into strText, blank when no row comes back.
        ''' </summary>
        Public Shared Function pfcScalar_Text(ByVal cmd As OracleCommand, ByRef strText As String) As Boolean
            Dim objValue As Object = cmd.ExecuteScalar()
            ' A NULL column arrives as DBNull, not Nothing, so it also becomes "" yet still
            ' returns True. Only an empty result returns False.
            strText = If(objValue Is Nothing, "", objValue.ToString())
            Return objValue IsNot Nothing
        End Function

    End Class

End Namespace
