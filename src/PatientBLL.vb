Imports Npgsql

''' <summary>The hospital's patients.</summary>
Public Class PatientBLL

    ''' <summary>
    ''' The stored patient number that the typed one stands for, found whatever its case and
    ''' leading zeros; the typed number where none is stored.
    ''' </summary>
    Public Function PatientNumberConvert(ByVal number As String) As String
        Dim dt As DataTable = PhysioBLL.Fill("SELECT PT_NO FROM PATIENT WHERE LTRIM(UPPER(PT_NO), '0') = LTRIM(UPPER(@number), '0') ORDER BY PT_NO LIMIT 1", New NpgsqlParameter("number", number.Trim()))
        If dt.Rows.Count = 0 Then Return number
        Return dt.Rows(0)(0).ToString()
    End Function
End Class
