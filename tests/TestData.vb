Imports Npgsql

''' <summary>
''' Rows that a test makes in the theatre database of the started program; each test uses keys of
''' its own (Key), so tests do not see each other's rows.
''' </summary>
Public Module TestData
    Public Const ConnectionString As String = "Host=127.0.0.1;Port=54329;Database=theatre;Username=postgres"

    Public Function Key(ByVal prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpperInvariant()
    End Function

    Public Function Sql(ByVal text As String, ByVal ParamArray args() As Object) As Object
        Using con As New NpgsqlConnection(ConnectionString)
            con.Open()
            Using cmd As New NpgsqlCommand(text, con)
                For i As Integer = 0 To args.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, If(args(i), DBNull.Value))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>A hospital with its theatre settings ('Y' or 'N' each, in the table's order).</summary>
    Public Function Hospital(ByVal enablePatientReg As String, ByVal anaestReq As String, ByVal diagReq As String, ByVal payType As String,
                             ByVal allowNonConfirm As String, ByVal admnType As String, ByVal otherDetails As String) As String
        Dim ho = Key("H")
        Sql("INSERT INTO mh_config VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", ho, enablePatientReg, anaestReq, diagReq, payType, allowNonConfirm, admnType, otherDetails)
        Return ho
    End Function

    Public Function Doctor(ByVal name As String) As String
        Dim code = Key("D")
        Sql("INSERT INTO doctor VALUES (@p0, @p1)", code, name)
        Return code
    End Function

    Public Function Patient(ByVal name As String, ByVal sex As String, ByVal dob As Date, Optional ByVal doCode As String = Nothing) As String
        Dim ptNo = Key("P")
        Sql("INSERT INTO patient (pt_no, ptc_ptname, ptc_sex, ptd_dob, do_code) VALUES (@p0, @p1, @p2, @p3, @p4)", ptNo, name, sex, dob, doCode)
        Return ptNo
    End Function

    ''' <summary>An admission of the patient now (not discharged), in a bed of its own.</summary>
    Public Function Admission(ByVal ptNo As String, ByVal hoCode As String, ByVal doCode As String) As String
        Dim bed = Key("B"), ipNo = Key("IP")
        Sql("INSERT INTO bed VALUES (@p0, '12A', 'semi private', 'ward one', 'OU9')", bed)
        Sql("INSERT INTO inpatient VALUES (@p0, @p1, @p2, @p3, @p4, @p5, 'fracture', NULL)", ipNo, ptNo, hoCode, New Date(2026, 3, 4, 9, 30, 0), doCode, bed)
        Return ipNo
    End Function

    Public Function Consultation(ByVal ptNo As String, ByVal hoCode As String, ByVal doCode As String) As String
        Dim opnKey = Key("O")
        Sql("INSERT INTO consultation VALUES (@p0, 1, @p1, @p2, @p3, now(), 'OP')", opnKey, ptNo, doCode, hoCode)
        Return opnKey
    End Function
End Module
