Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>One requested procedure whose sample is marked collected.</summary>
    Public Class LabResultDto
        Public Property RequestNo As String
        Public Property SampleCollected As String
        Public Property UserCode As String
        Public Property MultiHospitalCode As String
        Public Property ProcedureCode As String
    End Class
End Namespace
