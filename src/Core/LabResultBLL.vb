Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Every reading method opens and closes its own connection through DataAccess. Only
    ''' SaveIPSampleCollection holds one connection open across several statements.
    ''' </summary>
    Public Class LabResultBLL
        ''' <summary>The hospital's sample collection duration in minutes, "" where the hospital has none.</summary>
        Public Function GetHospitalDuration(ByVal hoCode As String) As String
            ' A hospital without a parameter row gives Nothing. A NULL duration gives DBNull,
            ' whose ToString is "", so both cases return "".
            Dim minutes As Object = DataAccess.GetValue("SELECT sample_duration_min FROM hospital_parameter WHERE ho_code = @ho", New NpgsqlParameter("ho", hoCode))
            Return If(minutes Is Nothing, "", minutes.ToString())
        End Function

        ''' <summary>How many days back the pending list starts by default.</summary>
        Public Function GetLabBackdaysParameter(ByVal hoCode As String) As Integer
            Dim days As Object = DataAccess.GetValue("SELECT lab_backdays FROM hospital_parameter WHERE ho_code = @ho", New NpgsqlParameter("ho", hoCode))
            ' A hospital without a parameter row gives 0 days back.
            Return If(days Is Nothing, 0, CInt(days))
        End Function

        ''' <summary>The hospital's nursing stations, or the one whose code is given.</summary>
        Public Function GetNursingStationList(ByVal nsCode As String, ByVal hoCode As String) As DataTable
            ' An empty nsCode makes @ns = '' true, so every station of the hospital is listed. A
            ' code such as "W1" lists only that one.
            Return DataAccess.GetTable("SELECT ns_code AS ""NS_CODE"", nsc_desc AS ""NSC_DESC"" FROM nursing_station WHERE ho_code = @ho AND (@ns = '' OR ns_code = @ns)",
                New NpgsqlParameter("ho", hoCode), New NpgsqlParameter("ns", nsCode))
        End Function

        ''' <summary>Each requested procedure of the hospital's in-patient lab requests whose sample is not collected yet.
        ''' TIMEINDICATION is the minutes since the sample fell due (its pick-up time, else the request time); SampleStatus
        ''' is Present while 0 &lt; TIMEINDICATION &lt; the hospital's duration (0 where it has none), Pending beyond it, All while not yet due.</summary>
        Public Function GetIPSampleCollectionPendingList(ByVal hoCode As String) As DataTable
            ' The inner query gives one row per uncollected item. The outer LEFT JOIN keeps items
            ' of a hospital with no parameter row, and its duration then counts as 0. With a
            ' duration of 120: an item requested 30 minutes ago is Present; one whose pick-up time
            ' passed 300 minutes ago is Pending; one due in 60 minutes has TIMEINDICATION -60 and
            ' is All. With no duration, the 30-minute item is Pending.
            Return DataAccess.GetTable(
                "SELECT l.*, CASE WHEN l.""TIMEINDICATION"" > 0 AND l.""TIMEINDICATION"" < coalesce(h.sample_duration_min, 0) THEN 'Present' " &
                "WHEN l.""TIMEINDICATION"" > coalesce(h.sample_duration_min, 0) THEN 'Pending' ELSE 'All' END AS ""SampleStatus"" FROM (" &
                "SELECT r.pr_slno AS ""PR_SLNO"", r.pt_no AS ""PT_NO"", p.ptc_ptname AS ""PTC_PTNAME"", p.ptc_pttype AS ""PTC_PTTYPE"", " &
                "i.pd_code AS ""PD_CODE"", pd.pdc_desc AS ""PDC_DESC"", r.do_code AS ""DO_CODE"", d.doc_name AS ""DOC_NAME"", " &
                "r.ns_code AS ""NS_CODE"", ns.nsc_desc AS ""NSC_DESC"", r.bd_code AS ""BD_CODE"", b.bdc_no AS ""BDC_NO"", " &
                "pd.ppc_code AS ""PPC_CODE"", c.ppc_container AS ""PPC_CONTAINER"", pd.sm_code AS ""SM_CODE"", s.smc_desc AS ""SMC_DESC"", " &
                "r.prc_priority AS ""PRC_PRIORITY"", i.usc_pickupusercode AS ""USC_PICKUPUSERCODE"", i.usd_pickupdate AS ""USD_PICKUPDATE"", " &
                "floor(extract(epoch FROM now() - coalesce(i.usd_pickupdate, r.prd_date)) / 60)::integer AS ""TIMEINDICATION"" " &
                "FROM lab_request r JOIN lab_request_item i ON i.pr_slno = r.pr_slno JOIN patient p ON p.pt_no = r.pt_no " &
                "JOIN lab_procedure pd ON pd.pd_code = i.pd_code LEFT JOIN doctor d ON d.do_code = r.do_code " &
                "LEFT JOIN nursing_station ns ON ns.ns_code = r.ns_code LEFT JOIN bed b ON b.bd_code = r.bd_code " &
                "LEFT JOIN container c ON c.ppc_code = pd.ppc_code LEFT JOIN sample_type s ON s.sm_code = pd.sm_code " &
                "WHERE r.ho_code = @ho AND r.ptc_type = 'IP' AND i.sample_collected = 'N') l " &
                "LEFT JOIN hospital_parameter h ON h.ho_code = @ho ORDER BY l.""PR_SLNO"", l.""PD_CODE""",
                New NpgsqlParameter("ho", hoCode))
        End Function

        ''' <summary>Marks each request's procedure collected by its user, now, in one transaction; False on failure.</summary>
        Public Function SaveIPSampleCollection(ByVal items As List(Of LabResultDto)) As Boolean
            ' One connection and one transaction carry every update, so the batch succeeds or
            ' fails as a whole.
            Using con As NpgsqlConnection = DataAccess.OpenConnection(), tran As NpgsqlTransaction = con.BeginTransaction()
                Try
                    For Each item As LabResultDto In items
                        Using cmd As New NpgsqlCommand("UPDATE lab_request_item SET sample_collected = @collected, collected_by = @user, collected_on = now() " &
                            "WHERE pr_slno = @req AND pd_code = @proc AND pr_slno IN (SELECT pr_slno FROM lab_request WHERE ho_code = @ho)", con, tran)
                            cmd.Parameters.AddWithValue("collected", item.SampleCollected)
                            cmd.Parameters.AddWithValue("user", item.UserCode)
                            ' A RequestNo that is not numeric throws here, inside the Try, so it
                            ' rolls the batch back like any other failure.
                            cmd.Parameters.AddWithValue("req", CInt(item.RequestNo))
                            cmd.Parameters.AddWithValue("proc", item.ProcedureCode)
                            cmd.Parameters.AddWithValue("ho", item.MultiHospitalCode)
                            ' Requiring exactly one row makes an unknown item abort the batch.
                            ' With three items where the second matches nothing, the first item's
                            ' update is rolled back too.
                            If cmd.ExecuteNonQuery() <> 1 Then Throw New InvalidOperationException("No pending item " & item.RequestNo & "/" & item.ProcedureCode)
                        End Using
                    Next
                    ' The commit is reached only after every item has updated. An empty list
                    ' commits nothing and still returns True.
                    tran.Commit()
                    Return True
                Catch ex As Exception
                    ' The exception is logged and not rethrown, so callers learn of the failure
                    ' only through the False result.
                    tran.Rollback()
                    Dim genFun As New GenFunction()
                    genFun.AddToLogFile("Method : SaveIPSampleCollection , Exception: " & ex.Message, ex, "", "")
                    Return False
                End Try
            End Using
        End Function

        ''' <summary>Each item of the hospital's lab requests sent to the outlet between the two dates (whole days,
        ''' both included) whose result is still pending.</summary>
        Public Function GetPendingRequests(ByVal fromDate As Date, ByVal toDate As Date, ByVal hoCode As String, ByVal outletCode As String) As DataTable
            ' Both dates are cut to midnight, and the upper bound adds one day, so a request any
            ' time on toDate's day is included. With from and to both day D at 14:30, the query
            ' keeps D 00:00 ≤ prd_date < D+1 00:00. A fromDate after toDate matches nothing.
            Return DataAccess.GetTable(
                "SELECT r.prd_date AS ""PRD_DATE"", r.pt_no AS ""PT_NO"", r.pr_slno AS ""Pr_Slno"", p.ptc_ptname AS ""PTC_PTNAME"", " &
                "p.ptc_pttype AS ""PTTYPE"", r.ptc_type AS ""PTC_TYPE"", p.ptc_inhouse AS ""PTC_INHOUSE"", d.doc_name AS ""DOC_NAME"", " &
                "r.ou_code AS ""OU_CODE"", o.ouc_desc AS ""OUC_DESC"", pd.lb_code AS ""LB_CODE"", lb.lab_desc AS ""LAB_DESC"", " &
                "i.prd_ordered_date AS ""PRD_ORDERED_DATE"", r.prc_priority AS ""PRC_PRIORITY"", i.pk_code AS ""PK_CODE"" " &
                "FROM lab_request r JOIN lab_request_item i ON i.pr_slno = r.pr_slno JOIN patient p ON p.pt_no = r.pt_no " &
                "JOIN lab_procedure pd ON pd.pd_code = i.pd_code LEFT JOIN lab lb ON lb.lb_code = pd.lb_code " &
                "LEFT JOIN doctor d ON d.do_code = r.do_code LEFT JOIN outlet o ON o.ou_code = r.ou_code " &
                "WHERE r.ho_code = @ho AND r.ou_code = @ou AND i.result_status = 'P' " &
                "AND r.prd_date >= @from AND r.prd_date < @to + interval '1 day' ORDER BY r.prd_date, r.pr_slno, i.pd_code",
                New NpgsqlParameter("ho", hoCode), New NpgsqlParameter("ou", outletCode),
                New NpgsqlParameter("from", NpgsqlTypes.NpgsqlDbType.Timestamp) With {.Value = fromDate.Date},
                New NpgsqlParameter("to", NpgsqlTypes.NpgsqlDbType.Timestamp) With {.Value = toDate.Date})
        End Function
    End Class
End Namespace
