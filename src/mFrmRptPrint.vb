''' <summary>
''' The report form: runs a new RptRegmf_Out each time it is shown and, by gintPrintType, shows it
''' in the viewer (1), prints it (2) or exports it to the chosen PDF file (3). 2 and 3 close by
''' themselves.
''' </summary>
Public Class mFrmRptPrint
    Inherits Form

    Private ReadOnly mViewer As New DataDynamics.ActiveReports.Viewer With {.Dock = DockStyle.Fill}

    Public Sub New()
        Text = "レジ集配信マスタ一覧表"
        Size = New Size(1200, 800)
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(mViewer)
    End Sub

    Private Sub mFrmRptPrint_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        gobjCommDB.mintPrintSEQ_999 = gobjCommDB.mintPrintSEQ_999 Mod 999 + 1
        Dim rpt As New RptRegmf_Out
        rpt.Run()
        Select Case gintPrintType
            Case 1
                mViewer.Document = rpt.Document
            Case 2
                rpt.Document.Print()
                Close()
            Case 3
                Dim pdf As New DataDynamics.ActiveReports.PdfExport
                pdf.Export(rpt.Document, gobjCommDB.mstrCSV_Write_File_Name)
                Close()
        End Select
    End Sub

End Class
