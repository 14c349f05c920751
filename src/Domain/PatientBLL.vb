Namespace Cylaza.Mediware.CAS.Domain

    Public Class PatientBLL

        ''' <summary>
        ''' Turns a patient number as typed into the form it is stored in: without surrounding
        ''' spaces, in capitals ("p1 " gives "P1").
        ''' </summary>
        Public Function PatientNumberConvert(ByVal value As String) As String
            Return value.Trim().ToUpperInvariant()
        End Function

        ''' <summary>
        ''' The patient's name, sex, age in years, months and days, own doctor and the doctor of the
        ''' latest consultation; no row for an unknown number.
        ''' </summary>
        Public Function GetPatientById(ByVal ptNo As String, ByVal ParamArray unusedFilters() As String) As DataTable
            Return GetTable("SELECT p.ptc_ptname AS ""PTC_PTNAME"", p.ptc_sex AS ""PTC_SEX"", " &
                "extract(year FROM age(current_date, p.ptd_dob))::int AS ""PTN_YEARAGE"", " &
                "extract(month FROM age(current_date, p.ptd_dob))::int AS ""PTN_MONTHAGE"", " &
                "extract(day FROM age(current_date, p.ptd_dob))::int AS ""PTN_DAYAGE"", " &
                "d.doc_name AS ""Doc_Name"", p.do_code AS ""doctorcode"", " &
                "(SELECT ld.doc_name FROM consultation c JOIN doctor ld ON ld.do_code = c.do_code " &
                "WHERE c.pt_no = p.pt_no ORDER BY c.visit_date DESC LIMIT 1) AS ""LastVisitedDoctor"" " &
                "FROM patient p LEFT JOIN doctor d ON d.do_code = p.do_code WHERE p.pt_no = @p0", ptNo)
        End Function

    End Class

    Public Class InPatientBLL

        ''' <summary>
        ''' The IP number of the patient's admission in the hospital that is not yet discharged, or
        ''' "N" when the patient is not admitted.
        ''' </summary>
        Public Function GetCurrentIpNumber(ByVal ptNo As String, ByVal hoCode As String) As String
            Dim dt As DataTable = GetTable("SELECT ip_no FROM inpatient WHERE pt_no = @p0 AND ho_code = @p1 " &
                "AND discharge_date IS NULL ORDER BY admission_date DESC LIMIT 1", ptNo, hoCode)
            If dt.Rows.Count = 0 Then Return "N"
            Return dt.Rows(0)("ip_no").ToString()
        End Function

        Public Function GetPatientBedInfoById(ByVal ipNo As String, ByVal ParamArray unusedFilters() As String) As DataTable
            Return GetTable("SELECT i.admission_date AS ""Admission_Date"", d.doc_name AS ""Doctor_Name"", " &
                "i.do_code AS ""Doctor_Code"", b.nursing_station AS ""Nursing_Station"", b.bed_number AS ""Bed_Number"", " &
                "b.bd_code AS ""BdCode"", b.room_type AS ""Room_Type"", i.admission_reason AS ""AdmissionReason"" " &
                "FROM inpatient i JOIN doctor d ON d.do_code = i.do_code JOIN bed b ON b.bd_code = i.bd_code " &
                "WHERE i.ip_no = @p0", ipNo)
        End Function

    End Class

    Public Class DoctorBLL

        Public Function GetDatatable(ByVal ParamArray unusedFilters() As String) As DataTable
            Return GetTable("SELECT do_code AS ""DoCode"", doc_name AS ""DocName"" FROM doctor ORDER BY doc_name")
        End Function

    End Class

End Namespace
