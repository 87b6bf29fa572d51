Imports Npgsql

''' <summary>The physiotherapy requests and the doctors, read from the database.</summary>
Public Class PhysioBLL

    Friend Shared Function Fill(ByVal sql As String, ParamArray parameters() As NpgsqlParameter) As DataTable
        Dim dt As New DataTable
        Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Physio").ConnectionString)
            Using command As New NpgsqlCommand(sql, connection)
                command.Parameters.AddRange(parameters)
                Using adapter As New NpgsqlDataAdapter(command)
                    adapter.Fill(dt)
                End Using
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>The physiotherapists of the hospital, by name.</summary>
    Public Function GetDoctorsForPhysio(ByVal hoCode As String) As DataTable
        Return Fill("SELECT DOC_NAME AS ""DOC_NAME"", DO_CODE AS ""DO_CODE"" FROM DOCTOR WHERE HO_CODE = @hoCode AND DOC_PHYSIO = 'Y' ORDER BY DOC_NAME", New NpgsqlParameter("hoCode", hoCode))
    End Function

    ''' <summary>The hospital's doctors whose name contains the filter, case ignored.</summary>
    Public Function GetDoctors(ByVal hoCode As String, ByVal filter As String) As DataTable
        Return Fill("SELECT DOC_NAME AS ""DOC_NAME"", DO_CODE AS ""DO_CODE"" FROM DOCTOR WHERE HO_CODE = @hoCode AND STRPOS(UPPER(DOC_NAME), UPPER(@filter)) > 0 ORDER BY DOC_NAME", New NpgsqlParameter("hoCode", hoCode), New NpgsqlParameter("filter", filter))
    End Function

    ''' <summary>
    ''' One row per procedure of a physiotherapy request, ordered by patient and requesting doctor.
    ''' criteriaQuery is a run of AND conditions and dateQuery one condition without AND, both on
    ''' the tables PHYSIOTHERAPY, PATIENT, DOCTOR (the requesting doctor) and
    ''' Physiotherapy_Procedure; either may be empty.
    ''' </summary>
    Public Function SearchPhysioRequests(ByVal criteriaQuery As String, ByVal dateQuery As String) As DataTable
        If dateQuery.Trim().Length > 0 Then dateQuery = " AND " & dateQuery
        Return Fill("SELECT PHYSIOTHERAPY.PHYSIOCODE AS ""PHYSIOCODE"", PHYSIOTHERAPY.PT_NO AS ""PT_NO"", PATIENT.PTC_PTNAME AS ""PTC_PTNAME""," &
            " PHYSIOTHERAPY.PAT_TYPE AS ""PAT_TYPE"", PHYSIOTHERAPY.DO_CODE AS ""DO_CODE"", DOCTOR.DOC_NAME AS ""REQDOCTOR""," &
            " PHYSIOTHERAPY.PHY_REQDATE AS ""PHY_REQDATE"", PHYSIOTHERAPY.PHYSIO_DOCODE AS ""PHYSIO_DOCODE"", PHYSIODOCTOR.DOC_NAME AS ""PHYSIODOCTOR""," &
            " CURRENT_DATE - PHYSIOTHERAPY.PHY_REQDATE AS ""PENDDAYS"", Physiotherapy_Procedure.PD_CODE AS ""Pd_Code"", PROCEDURES.PDC_DESC AS ""PDC_DESC""" &
            " FROM PHYSIOTHERAPY JOIN PATIENT ON PATIENT.PT_NO = PHYSIOTHERAPY.PT_NO" &
            " JOIN DOCTOR ON DOCTOR.DO_CODE = PHYSIOTHERAPY.DO_CODE" &
            " JOIN Physiotherapy_Procedure ON Physiotherapy_Procedure.PHYSIOCODE = PHYSIOTHERAPY.PHYSIOCODE" &
            " JOIN PROCEDURES ON PROCEDURES.PD_CODE = Physiotherapy_Procedure.PD_CODE" &
            " LEFT JOIN DOCTOR PHYSIODOCTOR ON PHYSIODOCTOR.DO_CODE = PHYSIOTHERAPY.PHYSIO_DOCODE" &
            " WHERE 1 = 1 " & criteriaQuery & dateQuery &
            " ORDER BY PHYSIOTHERAPY.PT_NO, PHYSIOTHERAPY.DO_CODE, PHYSIOTHERAPY.PHYSIOCODE, Physiotherapy_Procedure.PD_CODE")
    End Function
End Class
