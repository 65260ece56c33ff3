''' <summary>
''' Register delivery master (REGMF) access.
''' </summary>
Public Class clsRegmf

    Public mcnnMate As OracleConnection
    Public mobjcommDB As New clsCommDB.clsCommDB
    Public mintKaisya As Integer
    Public mintTenpo As Integer
    Public mintCd As Integer
    Public mstrRegmf_Name As String
    Public mDBTable As DataTable

    ''' <summary>
    ''' Runs the given SQL and leaves its rows in mDBTable. False when the query fails.
    ''' </summary>
    Public Function fncSQL_DataTable_EXEC(ByVal strSQL As String) As Boolean
        mDBTable = New DataTable
        Try
            Dim da As New OracleDataAdapter(New OracleCommand(strSQL, mcnnMate))
            da.Fill(mDBTable)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills CD, CDNM and NM with the registers of store mintTenpo, in code order.
    ''' </summary>
    Public Function fncSQL_DataTable_DataGridIndex_Get(ByVal dtbTable As DataTable) As Boolean
        Dim cmd As New OracleCommand("SELECT CD, TO_CHAR(CD,'FM0000') || ':' || NVL(NM,' ') AS CDNM, NM FROM REGMF WHERE KAISYA = :KAISYA AND TENPO = :TENPO ORDER BY CD", mcnnMate)
        cmd.Parameters.AddWithValue("KAISYA", mintKaisya)
        cmd.Parameters.AddWithValue("TENPO", mintTenpo)
        Return New OracleDataAdapter(cmd).Fill(dtbTable) > 0
    End Function

    ''' <summary>
    ''' Sets mstrRegmf_Name for register mintCd of store mintTenpo, blank when there is none.
    ''' </summary>
    Public Function fncRegmf_Check() As Boolean
        Dim cmd As New OracleCommand("SELECT NM FROM REGMF WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND CD = :CD", mcnnMate)
        cmd.Parameters.AddWithValue("KAISYA", mintKaisya)
        cmd.Parameters.AddWithValue("TENPO", mintTenpo)
        cmd.Parameters.AddWithValue("CD", mintCd)
        Return clsCommDB.clsCommDB.pfcScalar_Text(cmd, mstrRegmf_Name)
    End Function

End Class
