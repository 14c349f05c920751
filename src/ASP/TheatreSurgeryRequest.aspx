<%@ Page Title="  " Language="VB" AutoEventWireup="false" EnableEventValidation="false"
    CodeFile="TheatreSurgeryRequest.aspx.vb" Inherits="Theatre_TheatreSurgeryRequest" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
    <title>Surgery Request</title>
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../css/NSStyle.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet"
        type="text/css" />
    <link href="../CSS/jquery-DT-pagination.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/jquery.datetimepicker.css" rel="stylesheet" type="text/css" />

<script type="text/javascript">
            var PopupMode = '<%=Request("Popup") %>';
</script>

<script type="text/javascript" src="../js/ot/TheatreSurgeryReq.js"></script>

<script type="text/javascript">

            if ('<%=Request("Popup") %>' == 'Y') {
                $('.TitleDisplay,#DivRightCloseButton').hide();
                $('#PGBorder,#SummaryDiv').css({ 'margin-top': '0px' });
            }
            if ('<%=Request("Defsel") %>' != "") {
                funPatientpopclose('<%=Request("Pt_No") %>', '<%=Request("DoCode") %>', '<%=DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss tt") %>');
            }
            if ('<%=Request("Pt_No") %>' != "") {
                $("#txtpatientId").val("<%=Request("Pt_No") %>");
            }
            $("#txtreqDate").datetimepicker({
                format: 'd-m-Y H:i',
                ontimechange: function (date) {
                    $("#hidSelDate").val(date.dateFormat('Y-m-d H:i'));
                }
            });
            if ('<%=Request("ScheduleAlert") %>' != "") {
                funOpenBox($("#hdnODid").val());
            }

            var txnid = txntoedit;
           
</script>

</head>
<body>
<form id="form1" runat="server">
    <asp:ScriptManager ID="ScriptManager1" runat="server" ScriptMode="Release">
    </asp:ScriptManager>
    <asp:UpdateProgress ID="divLoadMessage" runat="server">
        <ProgressTemplate>
            <div id="divLoadStatus" class="divLoadStatus" style="top: 4px">
                Processing.. Please Wait...
            </div>
        </ProgressTemplate>
    </asp:UpdateProgress>
    <input id="hdnODid" type="hidden" runat="server" />
    <input id="hdnDiagShow" type="hidden" runat="server" />
    <input type="hidden" id="hidSelDate" runat="server" />

    <div class="title">
        <h4>
            Surgery Request</h4>
            <a href="TheatreSchedule.aspx"><div class="RightCloseButton" id="DivRightCloseButton" title="Back"><img alt="close" src="../img/BackNEW4.png" id="ImgClose" style="height:auto; width:auto"</img></div></a>
    </div>
    <div id="SummaryDiv" style="padding: 0px 10px 0px 10px">
        <ul class="inline">
            <li><span style="vertical-align: middle">To Request for Surgery</span></li>
        </ul>
     
        
     
        <ul class="inline">
            <li><span style="vertical-align: middle">Surgery Request List</span>&nbsp;&nbsp;</li>
            <li><span style="vertical-align: middle">Requested Date: </span>&nbsp;</li>
            <li><input type="text" id="txtdateFil" style="width: 120px; height: 19px; vertical-align: middle" title="DD/MM/YYYY" />
            </li>
        </ul>
       
        
        
        
        
        <div id="DIVSCHEDLIST" class="GridDetails" style="margin-top: 5px;">
            <div id="divList">
            </div>
        </div>
    </div>
    <div id="popup_box" style="display: none; height: 100%">
        <div id="divSpinner" class="DivSpinner" style="display: none">
                <img alt="please wait" title="please wait" src="../img/ajaxloader.gif" />
            </div>
        <div id="MainDiv" class="bedshift_popup_inner2" style="width: 550px; height: auto;
            margin: 0px auto;">
            <h3>
                Surgery Request</h3>
            <a href="#" id="popupBoxClose" class="NewButton1" onclick="funDeletePatient();">Close</a>
            <div id="TabSection" class="tabSectionTransfer">
              
                <ul class="tabTransfer" style="margin-bottom: 0px;">
                    
                    <li  class="active" onclick="funTabNavigation(this);" style="margin-left: 0px;"  ><a href="#tabGeneral" tabindex="9">General</a></li>
                     
                </ul>
                <div id="tabGeneral" class="tabContentTransfer" style="height: 220px; padding: 0px 5px 0px 5px">
                    <div style="height: 10px">
                    </div>
                    <div class="ROW1">
                        <div class="col1">
                            <div class="col1left">
                               Patient ID
                            </div>
                            <div class="col1right">
                                <input type="text" style="height: 13px; width: 80px; float: left;" id="txtpatientId" class="Mandatory" runat="server" />
                                <label id="lblPtno" runat="server" class="bedshift_popup_txt2" style="display: none">
                                </label>
                                <a id="imgsera" runat="server" style="margin-top: -1px;">
                                    <input type="hidden" id="hdnID" runat="server" />
                                    <img src="../img/search.png" class="NewButton" id="imgsearch" style="display: none;" alt="" runat="server" />
                                </a>
                                <div id="divNewPatient" runat="server" class="NewButton" onclick="AddNewPatient();" style="display: inline; float: left; margin-left: 10px;">
                                    New
                                    <img src="img/newPatient.png" id="imhNewPatient" title="Click to add new patient" height="16" style="padding-right: 0px;" alt="" runat="server" />
                                </div>
                            </div>
                        </div>
                        <div class="col2">
                            <div class="col2left">
                               IP / OP
                            </div>
                            <div id="Div_IP_Number" runat="server" class="bedshift_popup_txt2" style="width: 95%;">
                                </div>
                        </div>
                    </div>
                    <div class="ROW2">
                    
                        <div class="col1">
                            <div class="col1left">
                                Patient Name
                            </div>
                                <div id="Div_Patient_Name" runat="server" class="bedshift_popup_txt2" style="width: 95%;">
                                </div>

                        </div>
                        <div class="col2">
                            <div class="col2left">
                              Nursing Station
                            </div>
                                <div id="Div_Nursing_Station" runat="server" class="bedshift_popup_txt2" style="width: 95%;">
                                    </div>

                        </div>
                        </div>
                        <div class="ROW3">
                        <div class="col1">
                            <div class="col1left">
                              Admission Reason
                            </div>
                                <div id="Div_Sur_Req_Admis_Reason" runat="server" class="bedshift_popup_txt2" style="width: 95%;">
                                    </div>
                        </div>
                       
                        <div class="col2">
                            <div class="col2left">
                                Admission Date
                            </div>
                                <div id="Div_Admission_Date" runat="server" class="bedshift_popup_txt2" style="width: 95%;">
                                    </div>
                        </div>
                       
                        </div>
                        <div class="ROW1">
                        <div class="col1">
                            <div class="col1left" style="height: 13px; width: 79px;">
                               Request Date
                            </div>
                           
                        
                        </div>
                        <div class="col2">
                            <div class="col1left">
                              Bed No
                            </div>
                               
                                <div id="Div_Sur_Req_ReqDate" runat="server" class="bedshift_popup_txt2" style="width: 95%;">
                                    </div>
                                  
                                  <div style="display:none;">
                                    <input type="hidden" id="hdnBdCode" runat="server" />
                                  <div id="Div_Bed_Number" runat="server" class="bedshift_popup_txt2" style="width: 95%;">
                                    </div>
                                  <div class="col1left" style="height: 0px;margin-left:5px;display: -moz-inline-stack; display: inline-block; vertical-align: top; zoom: 1;">
                              Room Type
                              </div>
                              <div id="Div_Room_Type" runat="server" class="bedshift_popup_txt2" style="width: 95%;">
                                    </div> </div>
                        </div>
                      
                    </div>
                    <div class="ROW2" style="height: 5px;">
                        <div class="col1">
                            <div class="col1left">
                                Request By
                            </div>
                            <div class="col1right">
                                <input type="text" id="txtReq_Docname" runat="server" style="height: 13px; width: 64%;" class="Mandatory" />
                            </div>
                        </div>
                        <div class="col2">
                            <div class="col2left">
                                <label id="lblnonconfirm" runat="server" for="chkNonConfirmed">
                                        Non-Confirmed</label>
                            </div>
                            <div class="col2right">
                             <input type="checkbox" id="chkNonConfirmed" runat="server" />
                                
                            </div>
                        </div>
                    </div>
                    <div class="ROW3">
                        <div class="col1">
                            <div class="col1left">
                                Surgery Date
                            </div>
                            <div class="col1right">
                               <input type="text" id="txtSurDate" runat="server" style="height: 13px; width: 120px;" readonly="readonly" />
                            </div>
                        </div>
                
                        <div class="col2">
                            <div class="col2left">
                                Accomodation Type
                            </div>
                            <div class="col2right">
                               <asp:DropDownList ID="cmbAccomodationType" 
                                        runat="server" Style="height: 20px; width: 120px;
                                                padding: 0px">
                                        
                                    <asp:ListItem Value="WD" Text="Ward"></asp:ListItem>
                                        <asp:ListItem Value="VI" Text="VIP"></asp:ListItem>
                                        <asp:ListItem Value="IN" Text="ICU/NICU"></asp:ListItem>
                                        <asp:ListItem Value="SS" Text="Short Stay"></asp:ListItem>
                                    
                                    </asp:DropDownList>
                            </div>
                        </div>
                    </div>
                    <div style="height: 5px;">
                    </div>
                
                </div>
               
            </div>
            </div>
        </div>
</form>
</body>
</html>
