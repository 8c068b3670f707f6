Imports System.Text.RegularExpressions
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    Public Class PatientBLL
        ''' <summary>The patient number as stored for what a user typed: the stored number itself, or for a bare
        ''' number the one patient whose number ends in that number; anything else comes back as typed.</summary>
        Public Function PatientNumberConvert(ByVal ptno As String) As String
            Dim found As Object = DataAccess.GetValue("SELECT pt_no FROM patient WHERE upper(pt_no) = upper(@typed)", New NpgsqlParameter("typed", ptno))
            If found Is Nothing AndAlso Regex.IsMatch(ptno, "^[0-9]{1,18}$") Then
                Dim matches As DataTable = DataAccess.GetTable("SELECT pt_no FROM patient WHERE substring(pt_no from '[0-9]+$')::numeric = @number",
                    New NpgsqlParameter("number", Decimal.Parse(ptno)))
                If matches.Rows.Count = 1 Then found = matches.Rows(0)("pt_no")
            End If
            Return If(found Is Nothing, ptno, CStr(found))
        End Function
    End Class
End Namespace
