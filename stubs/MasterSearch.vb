' STAND-IN: the hospital system's master-data search, which is not part of this code. It answers the
' look-ups of the page's client script from the schema's own master tables: GET
' /MasterSearch.ashx?list=LIST&term=TEXT gives, as JSON, at most 20 rows of that list whose name
' contains the text, in any case, each with "label" (the name) and "code"; surgeries also carry
' their duration, CPT code, alias and type, and "&type=CODE" keeps those of one surgery type.
Namespace Stubs

    Public Class MasterSearch
        Implements IHttpHandler

        Private Shared ReadOnly Lists As New Dictionary(Of String, String) From {
            {"surgerytype", "SELECT srtc_desc AS label, srt_code AS code FROM surgery_type WHERE strpos(lower(srtc_desc), lower(@p0)) > 0"},
            {"surgery", "SELECT s.src_desc AS label, s.sr_code AS code, s.srn_duration AS duration, s.src_cptcode AS cptcode, " &
                "s.src_aliasname AS alias, COALESCE(t.srtc_desc, '') AS typename, COALESCE(s.srt_code, '') AS typecode " &
                "FROM surgery s LEFT JOIN surgery_type t ON t.srt_code = s.srt_code " &
                "WHERE strpos(lower(s.src_desc), lower(@p0)) > 0 AND (@p1 = '' OR s.srt_code = @p1)"},
            {"anaesthesiatype", "SELECT atc_desc AS label, at_code AS code FROM anaesthesia_type WHERE strpos(lower(atc_desc), lower(@p0)) > 0"},
            {"doctor", "SELECT doc_name AS label, do_code AS code FROM doctor WHERE strpos(lower(doc_name), lower(@p0)) > 0"},
            {"diagnosis", "SELECT ic_desc AS label, ic_code AS code, icc_version AS version FROM diagnosis_master WHERE strpos(lower(ic_desc), lower(@p0)) > 0"},
            {"equipment", "SELECT eq_name AS label, eq_code AS code FROM equipment WHERE strpos(lower(eq_name), lower(@p0)) > 0"}}

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim dt As DataTable = GetTable(Lists(context.Request("list")) & " ORDER BY 1 LIMIT 20",
                                           If(context.Request("term"), ""), If(context.Request("type"), ""))
            Dim rows = dt.Rows.Cast(Of DataRow)().Select(Function(r) dt.Columns.Cast(Of DataColumn)().ToDictionary(Function(c) c.ColumnName, Function(c) r(c)))
            context.Response.ContentType = "application/json"
            context.Response.Write(New Script.Serialization.JavaScriptSerializer().Serialize(rows.ToList()))
        End Sub

    End Class

End Namespace
