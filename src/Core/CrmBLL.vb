Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>The CRM request types, kept in the PostgreSQL table CRM_RQST_TYPE (connection string "CrmDb").</summary>
    Public Class CrmBLL
        Private Const SelectTypes As String = "SELECT CR_CODE, CRC_DESC, CRC_STATUS FROM CRM_RQST_TYPE"

        ''' <summary>Every type for an empty code, else the type with that code.</summary>
        Public Function LoadRqstTypeDetails(code As String) As DataTable
            If code = "" Then Return Query(SelectTypes & " ORDER BY CR_CODE")
            Return Query(SelectTypes & " WHERE CR_CODE = @code", New NpgsqlParameter("code", CInt(code)))
        End Function

        ''' <summary>The types whose name matches, ignoring case and surrounding spaces.</summary>
        Public Function CheckingRqstTypeDuplication(name As String) As DataTable
            Return Query(SelectTypes & " WHERE UPPER(TRIM(CRC_DESC)) = UPPER(TRIM(@name))", New NpgsqlParameter("name", name))
        End Function

        ''' <summary>Inserts a type with an unset CR_CODE, else updates that type; "True" when a row was written.</summary>
        Public Function SaveCRMRqstType(rqstType As CrnRqstType) As String
            Dim sql As String = If(rqstType.CR_CODE = 0,
                "INSERT INTO CRM_RQST_TYPE (CRC_DESC, CRC_STATUS) VALUES (@desc, @status)",
                "UPDATE CRM_RQST_TYPE SET CRC_DESC = @desc, CRC_STATUS = @status WHERE CR_CODE = @code")
            Using connection As NpgsqlConnection = Open(), command As New NpgsqlCommand(sql, connection)
                command.Parameters.AddWithValue("desc", rqstType.CRC_DESC)
                command.Parameters.AddWithValue("status", rqstType.CRC_STATUS)
                command.Parameters.AddWithValue("code", rqstType.CR_CODE)
                Return (command.ExecuteNonQuery() > 0).ToString()
            End Using
        End Function

        Private Shared Function Query(sql As String, Optional parameter As NpgsqlParameter = Nothing) As DataTable
            Dim table As New DataTable
            Using connection As NpgsqlConnection = Open(), command As New NpgsqlCommand(sql, connection)
                If parameter IsNot Nothing Then command.Parameters.Add(parameter)
                Using adapter As New NpgsqlDataAdapter(command)
                    adapter.Fill(table)
                End Using
            End Using
            Return table
        End Function

        Private Shared Function Open() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CrmDb").ConnectionString)
            connection.Open()
            Return connection
        End Function
    End Class
End Namespace
