''' <summary>
''' Store master (TENPOMF) access.
''' </summary>
Public Class clsTenpo

    Public mcnnMate As OracleConnection
    Public mobjcommDB As clsCommDB.clsCommDB
    Public mintKAISYA As Integer
    Public mintCD As Integer
    Public mstrTENPO_Name As String

    ''' <summary>
    ''' Fills CD, CDNM and NM with the stores of company mintKAISYA, in code order.
    ''' </summary>
    Public Function fncSQL_DataTable_DataGridIndex_Get(ByVal dtbTable As DataTable) As Boolean
        Dim cmd As New OracleCommand("SELECT CD, TO_CHAR(CD,'FM00000') || ':' || NVL(NM,' ') AS CDNM, NM FROM TENPOMF WHERE KAISYA = :KAISYA ORDER BY CD", mcnnMate)
        cmd.Parameters.AddWithValue("KAISYA", mintKAISYA)
        Return New OracleDataAdapter(cmd).Fill(dtbTable) > 0
    End Function

    ''' <summary>
    ''' Sets mstrTENPO_Name for store mintCD, blank when there is none.
    ''' </summary>
    Public Function fncTENPO_Check() As Boolean
        Dim cmd As New OracleCommand("SELECT NM FROM TENPOMF WHERE KAISYA = :KAISYA AND CD = :CD", mcnnMate)
        cmd.Parameters.AddWithValue("KAISYA", mintKAISYA)
        cmd.Parameters.AddWithValue("CD", mintCD)
        Return clsCommDB.clsCommDB.pfcScalar_Text(cmd, mstrTENPO_Name)
    End Function

End Class
