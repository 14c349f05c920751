Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    Public Class TheaterBLL

        ''' <summary>The hospital's theatre settings: one row, or none for an unknown hospital.</summary>
        Public Function GetsurgreqparmList(ByVal hoCode As String) As DataTable
            ' Keyed by the hospital code alone, so callers must test Rows.Count before reading row
            ' 0.
            Return GetTable("SELECT mhc_theatenablepatientreg AS ""MHC_THEATENABLEPATIENTREG"", mhc_theatanaestreq AS ""MHC_THEATANAESTREQ"", " &
                "mhc_theatdiagreq AS ""MHC_THEATDIAGREQ"", mhc_theatpaytype AS ""MHC_THEATPAYTYPE"", " &
                "mhc_thallownonconfirmsurgreq AS ""MHC_THALLOWNONCONFIRMSURGREQ"", mhc_thsreqadmntype AS ""MHC_THSREQADMNTYPE"", " &
                "mhc_thsreqotherdetails AS ""MHC_THSREQOTHERDETAILS"" FROM mh_config WHERE mhc_hocode = @p0", hoCode)
        End Function

        ''' <summary>The patient's latest consultation in the hospital.</summary>
        Public Function GetConsultationData(ByVal ptNo As String, ByVal hoCode As String) As DataTable
            ' Newest by visit_date; OPN_KEY and VSC_SLNO are the pair GetOPDiagnosis filters on.
            ' When two visits share the same visit_date, which row is picked is not fixed.
            Return GetTable("SELECT opn_key AS ""OPN_KEY"", vsc_slno AS ""VSC_SLNO"", do_code AS ""DO_CODE"", typ AS ""TYP"" " &
                "FROM consultation WHERE pt_no = @p0 AND ho_code = @p1 ORDER BY visit_date DESC LIMIT 1", ptNo, hoCode)
        End Function

        ''' <summary>
        ''' Shared head of both diagnosis queries, ending in a space so that a JOIN or WHERE can
        ''' follow it. Removed is always 0, and ItemSlno numbers rows by pd_slno, so pd_slno 7, 3
        ''' and 9 give ItemSlno 2, 1 and 3. The master join needs both code and version to match, so
        ''' a diagnosis without its master row is left out.
        ''' </summary>
        Private Const DiagnosisColumns As String = "SELECT m.ic_desc AS ""DiagnosisName"", d.ic_code AS ""DiagnosisCode"", " &
            "d.icc_version AS ""DiagnosisVersion"", d.pd_level AS ""DiagnosisLevel"", d.pd_type AS ""DiagnosisType"", " &
            "0 AS ""Removed"", row_number() OVER (ORDER BY d.pd_slno) AS ""ItemSlno"" " &
            "FROM patient_diagnosis d JOIN diagnosis_master m ON m.ic_code = d.ic_code AND m.icc_version = d.icc_version "

        ''' <summary>The diagnoses of the patient's current admission; Nothing when there are none.</summary>
        Public Function GetIPDiagnosis(ByVal ptNo As String, ByVal opnKey As String, ByVal doCode As String, ByVal vscSlno As String, ByVal hoCode As String) As DataTable
            ' Only diagnoses linked to an admission in this hospital that has no discharge date
            ' qualify.
            Return NothingIfEmpty(GetTable(DiagnosisColumns & "JOIN inpatient i ON i.ip_no = d.ip_no " &
                "WHERE d.pt_no = @p0 AND d.ho_code = @p1 AND i.discharge_date IS NULL", ptNo, hoCode))
        End Function

        ''' <summary>The diagnoses of the consultation (opnKey, vscSlno); Nothing when there are none.</summary>
        Public Function GetOPDiagnosis(ByVal ptNo As String, ByVal opnKey As String, ByVal doCode As String, ByVal vscSlno As String, ByVal hoCode As String) As DataTable
            ' vsc_slno is cast to text so that it compares with the string vscSlno: "5" matches 5,
            ' but "05" does not.
            Return NothingIfEmpty(GetTable(DiagnosisColumns &
                "WHERE d.pt_no = @p0 AND d.opn_key = @p1 AND d.vsc_slno::text = @p2 AND d.ho_code = @p3", ptNo, opnKey, vscSlno, hoCode))
        End Function

        ''' <summary>
        ''' Callers of the two diagnosis queries get Nothing rather than an empty table, so they
        ''' must test for Nothing.
        ''' </summary>
        Private Function NothingIfEmpty(ByVal dt As DataTable) As DataTable
            Return If(dt.Rows.Count = 0, Nothing, dt)
        End Function

        Public Function GetWoundLevels() As DataTable
            ' Lookup rows of code and description, sorted alphabetically by description, as are
            ' the payment types and the positions below.
            Return GetTable("SELECT sw_code AS ""SW_CODE"", swc_desc AS ""SWC_DESC"" FROM surgery_wound_level ORDER BY swc_desc")
        End Function

        Public Function GetSurgeryPaymentTypes() As DataTable
            Return GetTable("SELECT sp_ptcode AS ""SP_PTCODE"", spc_desc AS ""SPC_DESC"" FROM surgery_payment_type ORDER BY spc_desc")
        End Function

        Public Function GetSurgeryPositions() As DataTable
            Return GetTable("SELECT ss_code AS ""SS_CODE"", ssc_desc AS ""SSC_DESC"" FROM surgery_position ORDER BY ssc_desc")
        End Function

        ''' <summary>
        ''' The patient's requests (or the one numbered reqNo): a row for each surgery of a request
        ''' and each of its surgeons and anaesthetists (DOC_NAME, DO_CODE, SRC_TYPE SR/AN, SRN_ORDER,
        ''' SRC_RESOURCETYPE) and diagnoses, newest request first; removed requests have Removed 1.
        ''' </summary>
        Public Function GetMasterData(ByVal unusedFilter As String, ByVal ptNo As String, ByVal unusedFilter2 As String, ByVal unusedFilter3 As String, ByVal reqNo As String) As DataTable
            ' Each request line yields one row for each pairing of its SR/AN resources with its
            ' diagnoses, so a line with 2 surgeons and 3 diagnoses gives 6 rows, with the request
            ' columns repeated; the LEFT JOINs keep a line that has neither. A Nothing or empty
            ' reqNo becomes "" and matches every request of the patient. TBD_DATE comes from the
            ' latest uncancelled booking, bookcnt counts all bookings, SurgeonName joins only
            ' CHEIFSURG surgeons in srn_order, and a stored stop_days of 0 reads back as null.
            Return GetTable("SELECT r.sr_slno::text AS ""ReqNo"", COALESCE(s.src_desc, l.free_text) AS ""SurgeryName"", COALESCE(l.sr_code, '') AS ""SurgeryCode"", " &
                "COALESCE(t.srtc_desc, '') AS ""SurgeryType"", COALESCE(l.srt_code, '') AS ""SurgeryTypeCode"", r.req_do_code AS ""DoctorCode"", rd.doc_name AS ""DoctorName"", " &
                "l.priority AS ""Priority"", l.priority_slno AS ""PrioritySlno"", a.atc_desc AS ""AnsType"", l.at_code AS ""AnsTypeCode"", r.surgery_date AS ""SurgeryDate"", " &
                "l.remarks AS ""Remarks"", 1 AS ""Saved"", r.removed AS ""Removed"", r.rq_status AS ""RQ_STATUS"", " &
                "CASE r.rq_status WHEN 'R' THEN 'Requested' WHEN 'S' THEN 'Scheduled' ELSE r.rq_status END AS ""RequestStatus"", " &
                "'' AS ""Assessmentstatus"", '' AS ""SRC_ASSESSTATUS"", l.wound_level AS ""WoundLevel"", l.payment_type AS ""PaymentType"", " &
                "l.duration AS ""SurgeryDuration"", COALESCE(s.src_cptcode, '') AS ""SurgeryCptCode"", COALESCE(s.src_aliasname, '') AS ""SurgeryAliasName"", " &
                "l.reschedule = 'Y' AS ""Reschedule"", l.medical = 'Y' AS ""Medical"", l.surgical = 'Y' AS ""Surgical"", l.obs = 'Y' AS ""Obs"", " &
                "l.adm_others = 'Y' AS ""AdmsnOthers"", l.adm_others_det AS ""AdmsnOthersDetails"", r.accomodation_type AS ""SRC_ACCOMODATIONTYPE"", " &
                "l.site AS ""Site"", l.side AS ""Side"", l.assist_req = 'Y' AS ""SurgicalAssistant"", l.isolation_room = 'Y' AS ""IsolationRoom"", " &
                "l.preanaes_app = 'Y' AS ""PreAnaesthesiaApp"", l.blood_req = 'Y' AS ""BloodRequired"", l.blood_units AS ""NoofUnits"", l.blood_type AS ""Type"", " &
                "l.blood_invest = 'Y' AS ""BloodInvestigation"", l.significant_med AS ""SignificantMedical"", l.ss_code AS ""SS_CODE"", " &
                "l.other_diagnosis AS ""OtherDiagnosis"", NULLIF(l.stop_days, 0) AS ""Prn_Stopmedicinedays"", l.anticoag AS ""Prc_Anticoagmedication"", " &
                "l.medicines AS ""Prc_Medicines"", b.tbd_date AS ""TBD_DATE"", l.free_text AS ""SurgeryFreeText"", l.primary_surgery AS ""PrimarySurgery"", " &
                "l.preop_instruct AS ""PreOperativeInstruct"", " &
                "(SELECT string_agg(sd.doc_name, ',' ORDER BY x.srn_order) FROM surgery_request_resource x JOIN doctor sd ON sd.do_code = x.do_code " &
                "WHERE x.srl_slno = l.srl_slno AND x.src_type = 'SR' AND x.src_resourcetype = 'CHEIFSURG') AS ""SurgeonName"", " &
                "(SELECT string_agg(ad.doc_name, ',' ORDER BY x.srn_order) FROM surgery_request_resource x JOIN doctor ad ON ad.do_code = x.do_code " &
                "WHERE x.srl_slno = l.srl_slno AND x.src_type = 'AN') AS ""Anaesthesiologist"", " &
                "(SELECT count(*) FROM surgery_request_line c WHERE c.sr_slno = r.sr_slno) AS ""cnt"", " &
                "(SELECT count(*) FROM theatre_booking c WHERE c.sr_slno = r.sr_slno) AS ""bookcnt"", " &
                "dr.doc_name AS ""DOC_NAME"", x.do_code AS ""DO_CODE"", x.src_type AS ""SRC_TYPE"", x.srn_order AS ""SRN_ORDER"", x.src_resourcetype AS ""SRC_RESOURCETYPE"", " &
                "dm.ic_desc AS ""DiagnosisName"", g.ic_code AS ""DiagnosisCode"", g.icc_version AS ""DiagnosisVersion"", g.sdn_primary AS ""DiagnosisLevel"", g.sdn_report AS ""DiagnosisType"" " &
                "FROM surgery_request r JOIN doctor rd ON rd.do_code = r.req_do_code JOIN surgery_request_line l ON l.sr_slno = r.sr_slno " &
                "LEFT JOIN surgery s ON s.sr_code = l.sr_code LEFT JOIN surgery_type t ON t.srt_code = l.srt_code LEFT JOIN anaesthesia_type a ON a.at_code = l.at_code " &
                "LEFT JOIN LATERAL (SELECT tbd_date FROM theatre_booking k WHERE k.sr_slno = r.sr_slno AND k.tb_cancel = 'N' ORDER BY k.tbd_date DESC LIMIT 1) b ON true " &
                "LEFT JOIN surgery_request_resource x ON x.srl_slno = l.srl_slno AND x.src_type IN ('SR', 'AN') LEFT JOIN doctor dr ON dr.do_code = x.do_code " &
                "LEFT JOIN surgery_request_diagnosis g ON g.srl_slno = l.srl_slno LEFT JOIN diagnosis_master dm ON dm.ic_code = g.ic_code AND dm.icc_version = g.icc_version " &
                "WHERE r.pt_no = @p0 AND (@p1 = '' OR r.sr_slno::text = @p1) ORDER BY r.sr_slno DESC, l.srl_slno, x.srn_order", ptNo, If(reqNo, ""))
        End Function

        ''' <summary>The surgeons (TBC_TYPE SR) and anaesthetists (AN) of the request.</summary>
        Public Function GetResourceAssignDet(ByVal reqNo As String) As DataTable
            ' Covers every surgery line of the request, ordered by line and then by srn_order; the
            ' inner doctor join drops any resource row that has no matching doctor.
            Return GetTable("SELECT x.src_type AS ""TBC_TYPE"", x.srn_order AS ""SRN_ORDER"", d.doc_name AS ""DOC_NAME"", x.do_code AS ""DO_CODE"" " &
                "FROM surgery_request_resource x JOIN surgery_request_line l ON l.srl_slno = x.srl_slno JOIN doctor d ON d.do_code = x.do_code " &
                "WHERE l.sr_slno::text = @p0 ORDER BY l.srl_slno, x.srn_order", reqNo)
        End Function

        Public Function GetEquipmentAssignmentsBySrNo(ByVal hoCode As String, ByVal srNo As String) As DataTable
            ' The IN subquery lists each equipment item once, even when several lines of the
            ' request use it, and ItemSlno numbers the items by name. A request of another
            ' hospital gives no rows.
            Return GetTable("SELECT e.eq_name AS ""EQ_NAME"", e.eq_code AS ""EQ_CODE"", row_number() OVER (ORDER BY e.eq_name) AS ""ItemSlno"" " &
                "FROM equipment e WHERE e.eq_code IN (SELECT x.eq_code FROM surgery_request_resource x " &
                "JOIN surgery_request_line l ON l.srl_slno = x.srl_slno JOIN surgery_request r ON r.sr_slno = l.sr_slno " &
                "WHERE x.src_type = 'EQ' AND r.ho_code = @p0 AND r.sr_slno::text = @p1)", hoCode, srNo)
        End Function

        Public Function GetPatientOutlet(ByVal bdCode As String) As DataTable
            ' One row for a known bed and none for an unknown one.
            Return GetTable("SELECT ou_code AS ""OutletCode"" FROM bed WHERE bd_code = @p0", bdCode)
        End Function

        ''' <summary>The patient's latest request of the requesting doctor.</summary>
        Public Function GetLastSavedSurgReqMast(ByVal ptNo As String, ByVal doCode As String) As DataTable
            ' The highest sr_slno comes first, and removed requests are included; srslno is the
            ' only column.
            Return GetTable("SELECT sr_slno AS ""srslno"" FROM surgery_request WHERE pt_no = @p0 AND req_do_code = @p1 " &
                "ORDER BY sr_slno DESC LIMIT 1", ptNo, doCode)
        End Function

        ''' <summary>How many requests the patient has that are not removed.</summary>
        Public Function GetPatientSurgeryRequest(ByVal ptNo As String) As Integer
            ' count(*) always returns one row, so row 0 exists; its bigint value is narrowed by
            ' CInt.
            Return CInt(GetTable("SELECT count(*) FROM surgery_request WHERE pt_no = @p0 AND removed = 0", ptNo).Rows(0)(0))
        End Function

        ''' <summary>A row for each surgery of the patient's requests that are not removed.</summary>
        Public Function GetPatientSurgeryRequestDetails(ByVal ptNo As String) As DataTable
            ' Dates are formatted in SQL on a 12-hour clock, as DD/MM/YYYY HH12:MI AM. The booking
            ' used is the one with the highest tb_slno, cancelled or not, and TB_CANCEL is 'N'
            ' when there is no booking. Priority maps L, E, H and R to words; any other code gives
            ' null.
            Return GetTable("SELECT to_char(r.rq_date, 'DD/MM/YYYY HH12:MI AM') AS ""Rq_Date"", b.tbd_date AS ""TBD_DATE"", " &
                "to_char(r.surgery_date, 'DD/MM/YYYY HH12:MI AM') AS ""Rq_Surdate"", COALESCE(b.tb_cancel, 'N') AS ""TB_CANCEL"", " &
                "COALESCE(s.src_desc, l.free_text) AS ""Src_Desc"", d.doc_name AS ""Doc_Name"", " &
                "CASE l.priority WHEN 'L' THEN 'Normal' WHEN 'E' THEN 'Elective' WHEN 'H' THEN 'Urgent' WHEN 'R' THEN 'Emergency' END AS ""Priority"" " &
                "FROM surgery_request r JOIN surgery_request_line l ON l.sr_slno = r.sr_slno JOIN doctor d ON d.do_code = r.req_do_code " &
                "LEFT JOIN surgery s ON s.sr_code = l.sr_code " &
                "LEFT JOIN LATERAL (SELECT tbd_date, tb_cancel FROM theatre_booking k WHERE k.sr_slno = r.sr_slno ORDER BY k.tb_slno DESC LIMIT 1) b ON true " &
                "WHERE r.pt_no = @p0 AND r.removed = 0 ORDER BY r.sr_slno DESC, l.srl_slno", ptNo)
        End Function

        ''' <summary>
        ''' Marks the request removed while it is still requested (not scheduled): True when it was.
        ''' </summary>
        Public Function DeleteSurgeryRequest(ByVal reqNo As String) As Boolean
            Using con As NpgsqlConnection = OpenConnection()
                ' A single statement, so no transaction is used. An unknown number or a scheduled
                ' request gives False; a request already removed but still in status 'R' matches
                ' again and gives True.
                Return NewCommand(con, "UPDATE surgery_request SET removed = 1 WHERE sr_slno::text = @p0 AND rq_status = 'R'", {reqNo}).ExecuteNonQuery() > 0
            End Using
        End Function

        ''' <summary>
        ''' Stores the surgeries of one request in one transaction: a new request when the first
        ''' surgery has no ReqNo, else the request ReqNo with its surgeries replaced. Returns True
        ''' when saved, or the patient's state ("expired") that stops the save.
        ''' </summary>
        Public Function SaveSurgeryRequest(ByVal list As List(Of SurgeryRequestDto)) As Object
            ' The list must hold at least one item, and the request-level fields come from this
            ' first item only.
            Dim first As SurgeryRequestDto = list(0)
            Using con As NpgsqlConnection = OpenConnection()
                ' Checked before the transaction starts, so an expired patient causes nothing to
                ' be written. ExecuteScalar gives Nothing for an unknown patient number, and
                ' IsDBNull(Nothing) is False, so that case also returns "expired".
                If IsDBNull(NewCommand(con, "SELECT ptd_expired FROM patient WHERE pt_no = @p0", {first.PatientNo}).ExecuteScalar()) = False Then
                    Return "expired"
                End If
                ' Nothing is kept until the Commit below; an exception before it leaves the Using
                ' with the transaction uncommitted, and disposing the transaction rolls the work
                ' back.
                Using tran As NpgsqlTransaction = con.BeginTransaction()
                    ' An unset SurDate equals Date.MinValue, the default of a Date, and is passed
                    ' as Nothing rather than as that date.
                    Dim surDate As Object = If(first.SurDate = Date.MinValue, Nothing, CType(first.SurDate, Object))
                    ' Positions 0 to 10 are @p0 to @p10 of both statements below: the INSERT uses
                    ' 0 to 9, and the UPDATE also matches on 10 (ReqNo) and 0 (the patient), so
                    ' reordering the array breaks both statements.
                    Dim head() As Object = {first.PatientNo, first.IpNo, first.PatType, first.ReqDocCode, first.MultiHospitalCode,
                        If(first.OuCode, ""), first.Vsc_Slno, first.SurAccType, surDate, first.UserCode, first.ReqNo}
                    Dim reqNo As Object
                    ' RETURNING hands back the new sr_slno, which is the key for every line
                    ' inserted below.
                    If String.IsNullOrEmpty(first.ReqNo) Then
                        reqNo = NewCommand(con, "INSERT INTO surgery_request (pt_no, ip_no, pat_type, req_do_code, ho_code, ou_code, vsc_slno, " &
                            "accomodation_type, surgery_date, user_code) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9) RETURNING sr_slno", head).ExecuteScalar()
                    Else
                        ' Text that is not a whole number, such as "12a", throws here and the
                        ' transaction rolls back.
                        reqNo = CInt(first.ReqNo)
                        ' pt_no is matched rather than set, so a request number that belongs to
                        ' another patient updates no head row.
                        NewCommand(con, "UPDATE surgery_request SET ip_no = @p1, pat_type = @p2, req_do_code = @p3, ho_code = @p4, ou_code = @p5, " &
                            "vsc_slno = @p6, accomodation_type = @p7, surgery_date = @p8, user_code = @p9 WHERE sr_slno = @p10::int AND pt_no = @p0", head).ExecuteNonQuery()
                        ' The request's lines are replaced as a whole: every save deletes them and
                        ' inserts the list again, so the lines get new srl_slno values each time.
                        NewCommand(con, "DELETE FROM surgery_request_line WHERE sr_slno = @p0", {reqNo}).ExecuteNonQuery()
                    End If
                    ' Each item becomes one line, and the lineNo returned by its INSERT is the key
                    ' for that line's resources and diagnoses.
                    For Each dto As SurgeryRequestDto In list
                        ' The 34 values map in order to @p0 to @p33. NULLIF turns an empty
                        ' surgery, type or anaesthesia code into NULL, and If(..., "") turns
                        ' Nothing text into empty text.
                        Dim lineNo As Object = NewCommand(con, "INSERT INTO surgery_request_line (sr_slno, sr_code, srt_code, free_text, priority, priority_slno, " &
                            "at_code, wound_level, payment_type, duration, reschedule, primary_surgery, preop_instruct, remarks, other_diagnosis, medical, surgical, " &
                            "obs, adm_others, adm_others_det, assist_req, isolation_room, preanaes_app, blood_invest, blood_req, blood_units, blood_type, site, side, " &
                            "significant_med, ss_code, anticoag, medicines, stop_days) VALUES (@p0, NULLIF(@p1, ''), NULLIF(@p2, ''), @p3, @p4, @p5, NULLIF(@p6, ''), " &
                            "@p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p24, @p25, @p26, @p27, @p28, @p29, " &
                            "@p30, @p31, @p32, @p33) RETURNING srl_slno",
                            {reqNo, dto.SurgeryCode, dto.SurTypeCode, If(dto.SurgeryFreeText, ""), dto.SurPriority, dto.PrioritySlno, dto.AnsTypeCode,
                             If(dto.WoundLevel, ""), If(dto.SurPaymentType, ""), dto.SurDuration, dto.SurReschedule, dto.PrimarySurgery, If(dto.PreOperativeInstruct, ""),
                             If(dto.Remarks, ""), If(dto.OtherDiagnosis, ""), dto.SurMedical, dto.SurSurgical, dto.SurObs, dto.SurOther, dto.SurOtherDet,
                             dto.SurAssistReq, dto.SurIsolationRoom, dto.SurPreAnesApp, dto.SurBloodInvest, dto.SurBloodReq, If(dto.SurBloodReqUnits, ""),
                             If(dto.SurBloodReqType, ""), If(dto.SurSite, ""), If(dto.SurSide, ""), If(dto.SurSignificantMedProblems, ""), If(dto.SurPosition, ""),
                             dto.Prc_Anticoagmedication, dto.Prc_Medicines, dto.Prn_Stopmedicinedays}).ExecuteScalar()
                        ' Resources are inserted as surgeons, then anaesthetists, then equipment,
                        ' and none of the three lists may be Nothing. src_type is EqType when it
                        ' is set, otherwise DocType.
                        For Each res As ResourceDetailDTO In dto.SurDoctorCode.Concat(dto.AnaesDoctorCode).Concat(dto.EquipmentList)
                            NewCommand(con, "INSERT INTO surgery_request_resource (srl_slno, src_type, do_code, eq_code, srn_order, src_resourcetype, user_code) " &
                                "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                                {lineNo, If(res.EqType, res.DocType), res.DoCode, res.EqCode, res.Order, If(res.DoctorType, ""), res.UserCode}).ExecuteNonQuery()
                        Next
                        ' SurDiagnosis may not be Nothing; a diagnosis that appears on two lines
                        ' is stored once for each line.
                        For Each diag As SurgeryDignosisDTO In dto.SurDiagnosis
                            NewCommand(con, "INSERT INTO surgery_request_diagnosis (srl_slno, ic_code, icc_version, sdn_primary, sdn_report, user_code) " &
                                "VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", {lineNo, diag.ICCode, diag.ICCVersion, diag.SdnPrimary, diag.SdnReport, diag.UserCode}).ExecuteNonQuery()
                        Next
                    Next
                    ' Reached only when every insert succeeded; the Return still disposes both the
                    ' transaction and the connection.
                    tran.Commit()
                    Return True
                End Using
            End Using
        End Function

    End Class

End Namespace
