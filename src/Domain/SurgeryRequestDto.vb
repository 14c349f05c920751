Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' One surgery of a request as the page hands it to TheaterBLL.SaveSurgeryRequest.
    ''' </summary>
    Public Class SurgeryRequestDto
        ''' <summary>
        ''' Read only from the first item of the list: Nothing or empty text makes a new request,
        ''' and any other text must convert with CInt, so "12" works while "12a" throws and nothing
        ''' is saved.
        ''' </summary>
        Public Property ReqNo As String
        Public Property Saved As Boolean
        ''' <summary>
        ''' Taken from the first item only, as are IpNo through Vsc_Slno, SurAccType, SurDate and
        ''' UserCode; the same fields on later items are not read by the save.
        ''' </summary>
        Public Property PatientNo As String
        Public Property IpNo As String
        Public Property PatType As String
        Public Property ReqDocCode As String
        Public Property MultiHospitalCode As String
        Public Property OuCode As String
        Public Property UserCode As String
        Public Property Vsc_Slno As String
        Public Property SurAccType As String
        ''' <summary>
        ''' Left at Date.MinValue, the default of a Date, it is passed to the save as Nothing
        ''' instead of as that date.
        ''' </summary>
        Public Property SurDate As Date
        ''' <summary>
        ''' Empty text here, in SurTypeCode or in AnsTypeCode is stored as NULL; with no surgery
        ''' code the request lists show SurgeryFreeText as the name.
        ''' </summary>
        Public Property SurgeryCode As String
        Public Property SurTypeCode As String
        Public Property SurgeryFreeText As String
        Public Property SurPriority As String
        Public Property PrioritySlno As Integer
        Public Property AnsTypeCode As String
        Public Property WoundLevel As String
        Public Property SurPaymentType As String
        Public Property SurDuration As Integer
        Public Property SurReschedule As String
        Public Property PrimarySurgery As String
        Public Property PreOperativeInstruct As String
        Public Property Remarks As String
        Public Property OtherDiagnosis As String
        Public Property SurMedical As String
        Public Property SurSurgical As String
        Public Property SurObs As String
        Public Property SurOther As String
        Public Property SurOtherDet As String
        Public Property SurAssistReq As String
        Public Property SurIsolationRoom As String
        Public Property SurPreAnesApp As String
        Public Property SurBloodInvest As String
        Public Property SurBloodReq As String
        Public Property SurBloodReqUnits As String
        Public Property SurBloodReqType As String
        Public Property SurSide As String
        Public Property SurSite As String
        Public Property SurSignificantMedProblems As String
        Public Property SurPosition As String
        Public Property Prc_Anticoagmedication As String
        Public Property Prc_Medicines As String
        ''' <summary>
        ''' Stored as given; the request list reads a stored 0 back as null.
        ''' </summary>
        Public Property Prn_Stopmedicinedays As Integer
        ''' <summary>
        ''' None of these three lists may be Nothing, even when empty, since the save concatenates
        ''' them; Order sets each doctor's place in the comma-joined name lists.
        ''' </summary>
        Public Property SurDoctorCode As List(Of ResourceDetailDTO)
        Public Property AnaesDoctorCode As List(Of ResourceDetailDTO)
        Public Property EquipmentList As List(Of ResourceDetailDTO)
        Public Property SurDiagnosis As List(Of SurgeryDignosisDTO)
    End Class

    ''' <summary>
    ''' A surgeon or anaesthetist (DoCode, DocType SR/AN) or an equipment item (EqCode, EqType EQ).
    ''' </summary>
    Public Class ResourceDetailDTO
        Public Property DoCode As String
        ''' <summary>
        ''' Stored as the row type only when EqType is Nothing, so a surgeon with DocType "SR"
        ''' stores SR and an equipment item with EqType "EQ" stores EQ.
        ''' </summary>
        Public Property DocType As String
        Public Property EqCode As String
        Public Property EqType As String
        Public Property Order As Integer
        ''' <summary>
        ''' Stored as the resource type, with Nothing stored as empty text; only surgeons typed
        ''' "CHEIFSURG" appear in the request list's surgeon names.
        ''' </summary>
        Public Property DoctorType As String
        Public Property UserCode As String
    End Class

    Public Class SurgeryDignosisDTO
        ''' <summary>
        ''' Code and version together find the diagnosis name, so both must match a master row for
        ''' the name to show.
        ''' </summary>
        Public Property ICCode As String
        Public Property ICCVersion As String
        Public Property Ptno As String
        Public Property SdnPrimary As String
        Public Property SdnReport As String
        Public Property SrCode As String
        Public Property UserCode As String
        Public Property MultiHospitalCode As String
    End Class

End Namespace
