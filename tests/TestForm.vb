''' <summary>
''' Drives the real form against the test database: writes the settings file beside the test
''' host, fills the tables, opens the form as Main does and answers the windows it opens.
''' </summary>
Public Class TestForm
    Implements IDisposable

    Public Const ConnectionString As String = "Host=localhost;Port=5432;Database=regmf_test;Username=regmf;Password=regmf"

    Public ReadOnly Form As mFrmREGMF_OUT
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>What a message box is answered with.</summary>
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>The file typed into a save dialog; Nothing cancels it.</summary>
    Public SaveAs As String
    ''' <summary>The document that the report form's viewer showed before it was closed.</summary>
    Public Viewed As DataDynamics.ActiveReports.Document.Document

    Private ReadOnly mHandled As New HashSet(Of Form)
    Private WithEvents mTimer As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal str処理店舗 As String = "99999", Optional ByVal sql As String = "", Optional ByVal setup As Action(Of mFrmREGMF_OUT) = Nothing)
        Dim cnn As New OracleConnection(ConnectionString)
        cnn.Open()
        Call New OracleCommand("DELETE FROM REGMF; DELETE FROM TENPOMF;" &
            "INSERT INTO TENPOMF (KAISYA, CD, NM) VALUES (1, 1, '本店'), (1, 2, '駅前店'), (2, 1, '他社店');" &
            "INSERT INTO REGMF (KAISYA, TENPO, CD, NM, RECVDATE, RECVTIME) VALUES " &
            "(1, 1, 1, '本店レジ１', 20261216, 930), (1, 1, 2, '本店レジ２', NULL, NULL), (1, 1, 120, '本店催事', NULL, NULL)," &
            "(1, 2, 1, '駅前レジ１', NULL, NULL), (1, 2, 7, NULL, NULL, NULL), (2, 1, 1, '他社レジ', NULL, NULL);" & sql, cnn).ExecuteScalar()
        cnn.Close()
        Dim xml As XDocument = XDocument.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, clsCommDB.clsCommDB.mstrXML_FILE))
        xml.Root.Element("Xmlオラクル").Value = ConnectionString
        xml.Root.Element("Xml処理店舗").Value = str処理店舗
        xml.Save(SettingFile)
        mTimer.Start()
        Form = New mFrmREGMF_OUT
        If setup IsNot Nothing Then setup(Form)
        Form.Show()
        Pump()
    End Sub

    ''' <summary>The settings file beside the running exe, which is the test host here.</summary>
    Public Shared ReadOnly Property SettingFile As String = Path.Combine(Application.StartupPath, clsCommDB.clsCommDB.mstrXML_FILE)

    Public Shared Sub Pump()
        For i As Integer = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>Presses a function key on the keyboard.</summary>
    Public Sub Press(ByVal key As Keys)
        Raise(Form, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    Public Function GridRows() As String()
        Return Form.dgvBody.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value & "/" & r.Cells(1).Value & "/" & r.Cells(2).Value)).ToArray()
    End Function

    ''' <summary>Raises a protected On... event method of a control, as the user's action would.</summary>
    Public Shared Sub Raise(ByVal ctl As Control, ByVal method As String, ByVal e As EventArgs)
        ctl.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {e})
        Pump()
    End Sub

    Public Shared Function Field(ByVal type As Type, ByVal obj As Object, ByVal name As String) As Object
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
    End Function

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not frm.Visible OrElse mHandled.Contains(frm) Then Continue For
            Select Case frm.GetType().Name
                Case "MessageBoxForm"
                    Messages.Add(CStr(Field(frm.GetType(), frm, "msgbox_text")))
                    frm.DialogResult = Answer
                Case "DialogForm"
                    Dim dlg As Object = Field(frm.GetType(), frm, "owner")
                    If SaveAs Is Nothing Then
                        CType(Field(GetType(FileDialog), dlg, "cancelButton"), Button).PerformClick()
                    Else
                        CType(Field(GetType(FileDialog), dlg, "fileNameComboBox"), ComboBox).Text = SaveAs
                        CType(Field(GetType(FileDialog), dlg, "openSaveButton"), Button).PerformClick()
                    End If
                Case "mFrmRptPrint"
                    Viewed = CType(frm.Controls(0), DataDynamics.ActiveReports.Viewer).Document
                    If Viewed Is Nothing Then Continue For
                    frm.Close()
            End Select
            mHandled.Add(frm)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Form.IsDisposed Then Form.Close()
        mTimer.Dispose()
        Pump()
    End Sub

End Class
