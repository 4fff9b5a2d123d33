Namespace Cylaza.Mediware.CAS.Core

    Public Class RegistrationBLL

        Public Function GetParamData(ByVal hoCode As String) As DataTable
            ' An unknown hospital code returns an empty table, not an error.
            Return RunQuery("SELECT * FROM HOSPITAL_PARAM WHERE MH_CODE = @p0", hoCode)
        End Function

    End Class

End Namespace
