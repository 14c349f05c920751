/* Client script of the Surgery Request page (Theatre/TheatreSurgeryRequest.aspx): the functions
   that the page's server code and markup call, and the wiring of the hidden server buttons. */

var txntoedit = '';

// Shows a message of the kind ('Info', 'Warning', 'Error') in the message box for a while.
function ShowError(kind, text) {
    $('#divMessage').stop(true, true).text(kind + ': ' + text)
        .css('color', kind === 'Error' ? '#B00000' : '#000').show().delay(6000).fadeOut('slow');
}

// Asks to confirm in the confirmation box; Yes presses the hidden btnCancel (the delete).
function Confirmation(text) {
    $('#divConfirmText').text(text);
    $('#divConfirm').show();
}

// Shows the patient's earlier requests, as the CheckSurgeryDetails web method lists them.
function ConfirmSurgeryRequest(ptNo) {
    if (!ptNo) return;
    $.ajax({
        type: 'POST', url: 'TheatreSurgeryRequest.aspx/CheckSurgeryDetails', contentType: 'application/json; charset=utf-8',
        dataType: 'json', data: JSON.stringify({ paramData: { Pt_No: ptNo } }),
        success: function (r) {
            if (r.d && r.d.success === 'True') {
                $('<div id="divEarlierRequests"></div>').html('<p>The patient has ' + r.d.Count + ' surgery request(s).</p>' + r.d.Detail)
                    .dialog({ title: 'Surgery Requests', width: 750, modal: true, close: function () { $(this).remove(); } });
            }
        }
    });
}

// Enables the medicine fields while anticoagulant medication is Yes, in the entry and in each surgery.
function AnticoagulantCheck() {
    $('#txtMedicineNameHead,#txtNoofdaysHead').prop('disabled', !$('#optYesHead').is(':checked'));
    $('input[id*="rdoYes"]').each(function () {
        $(this).closest('table').find('tr[id*="trMedicine"]').toggle(this.checked);
    });
}

// Lets the surgeons (SurSort) or anaesthetists (Anessortable) of a surgery be dragged into order,
// and numbers their order fields as listed.
function SurSort() { Sortable('ul.Sursortable', 'txtSurOrder'); }
function Anessortable() { Sortable('ul.Anessortable', 'txtAnesOrder'); }
function Sortable(list, orderField) {
    $(list).each(function () {
        var ul = this;
        var number = function () {
            $(ul).children('li').each(function (i) { $(this).find('input[id*="' + orderField + '"]').val(i + 1); });
        };
        $(ul).sortable({ update: number });
        number();
    });
}

// Focuses the element that hidFocus names.
function SetScroll() {
    var target = $('#hidFocus').val();
    if (target) $(target).focus();
}

// The date picker of the read-only surgery date, writing "dd/MM/yyyy hh:mm tt" as the server reads it.
function DrawPicker() {
    $('#txtSurDate').datetimepicker({ format: 'd/m/Y h:i A', formatTime: 'h:i A', formatDate: 'd/m/Y', step: 15, validateOnBlur: false });
}

// After a save, the surgery entry stays disabled until the next patient is picked.
function DisableAllControls() {
    $('#divSelect').find('input,textarea,select').prop('disabled', true);
}

function NumbersOnly(e) {
    var c = e.which || e.keyCode;
    return c < 32 || (c >= 48 && c <= 57);
}

// Letters, digits, spaces and . , - / ( ) only.
function ValidAlphabet(e) {
    var c = e.which || e.keyCode;
    return c < 32 || /[A-Za-z0-9 .,\-\/()]/.test(String.fromCharCode(c));
}

// Keeps a surgeon's or anaesthetist's chosen type in the hidden field beside its list.
function GetValue(select) {
    $(select).nextAll('input[type="hidden"]').first().val($(select).val());
}

// Only one diagnosis of a surgery is principal (level 1): choosing one makes the others secondary.
function CheckPrinciapl(select) {
    if ($(select).val() === '1') $(select).closest('table').find('select[id*="cmbDiagLevel"]').not(select).val('2');
}

// Shows the other-admission details while "Others" is ticked.
function ShowHideDetails(id) {
    $('#' + id).closest('table').find('[id*="divAccOtherDet"]').toggle($('#' + id).is(':checked'));
}

// Shows the blood units and type while blood is required.
function ShowNoOfUnits(id) {
    $('#' + id).closest('table').find('tr[id*="trbloodunits"]').toggle($('#' + id).is(':checked'));
}

function ShowPrint(button) { window.print(); }
function ShowPrintFromGrid(button) { window.print(); }

// Loads the patient given by the screen that opened this page.
function funPatientpopclose(ptNo, doCode, date) {
    $(function () {
        $('#txtpatientId').val(ptNo);
        $('#btnsearch').click();
    });
}

// "New": the hospital system's patient registration (/PatientRegistration.ashx, a stand-in here), in a
// window of its own; it hands the registered patient's number back through funPatientpopclose.
function AddNewPatient() {
    window.open('/PatientRegistration.ashx', 'PatientRegistration', 'width=520,height=360');
}

// Shows the page's element of that id (the surgery details that hdnODid names); nothing for no id.
function funOpenBox(id) {
    if (id) $('#' + id).show();
}

// The hidden server buttons that only script presses.
$(document).on('click', '#btnTempSave', function () { $('#btSave').click(); return false; });
$(document).on('keydown', '#txtpatientId', function (e) {
    if (e.which === 13) { $('#btnsearch').click(); return false; }
});
$(document).on('click', '#imgsearch', function () { $('#btnsearch').click(); });
$(document).on('click', '#imgApplyAll', function () { $('#btnApplyAll').click(); });
$(document).on('click', '#btConfirmYes', function () { $('#divConfirm').hide(); $('#btnCancel').click(); });
$(document).on('click', '#btConfirmNo', function () { $('#divConfirm').hide(); });
$(document).on('click', '#CloseButton', function () { window.location.href = 'TheatreSchedule.aspx'; });
$(document).on('click', '#optYesHead,#optNoHead,input[id*="rdoYes"],input[id*="rdoNo"]', AnticoagulantCheck);
// The free-text box of the surgery entry is open while "Free Text" is ticked, also after each postback.
var FreeTextBox = function () { $('#txtSurgeryText').prop('disabled', !$('#chkFreeText').prop('checked')); };
$(document).on('click', '#chkFreeText', FreeTextBox);
$(window).on('load', function () { Sys.Application.add_load(FreeTextBox); });
// "OD" opens a surgery's details (surgeons, anaesthetists, diagnoses, equipment, other details); "OK" closes them.
$(document).on('click', '.divOtherSurgery', function () { $(this).nextAll('.divOtherDet').first().show(); });
$(document).on('click', '#btnODClose', function () { $(this).closest('.divOtherDet').hide(); });

// The look-ups of the hospital system's master data (/MasterSearch.ashx, a stand-in here) on a box
// whose id holds the given part, also on the rows that postbacks rebuild. Picking a name writes it in
// the box and the row's columns in the code fields, each named by the box's id with its part replaced;
// typing again empties those codes, so a name that was not picked is refused by the page's checks.
function Lookup(box, list, codes, picked, filter) {
    var fields = function (input, each) {
        $.each(codes, function (part, column) { each($('#' + input.id.replace(box, part)), column); });
    };
    $(document).on('focus', 'input[id*="' + box + '"]', function () {
        var input = this;
        if ($(input).data('ui-autocomplete')) return;
        $(input).autocomplete({
            source: function (request, response) {
                $.getJSON('/MasterSearch.ashx', $.extend({ list: list, term: request.term }, filter && filter()), response);
            },
            select: function (e, ui) {
                input.value = ui.item.label;
                fields(input, function (field, column) { field.val(ui.item[column]); });
                if (picked) picked(input, ui.item);
                return false;
            }
        });
    });
    $(document).on('input', 'input[id*="' + box + '"]', function () {
        fields(this, function (field) { field.val(''); });
    });
}
Lookup('TxtSurgeryType', 'surgerytype', { ctl00_hidSurgeryTypeCode: 'code' });
// Surgeries of the type picked, unless "All" is ticked or no type is picked; a pick also sets the type.
Lookup('TxtSurgeryName', 'surgery', { ctl00_hidSurgeryCode: 'code', ctl00_hidSurgeryDuration: 'duration', ctl00_hidCptCode: 'cptcode', ctl00_hidAliasName: 'alias' },
    function (input, item) {
        $('#RptAddSurgery_TxtSurgeryType').val(item.typename);
        $('#RptAddSurgery_ctl00_hidSurgeryTypeCode').val(item.typecode);
    },
    function () { return { type: $('#RptAddSurgery_chkAllSurgery').prop('checked') ? '' : $('#RptAddSurgery_ctl00_hidSurgeryTypeCode').val() }; });
Lookup('TxtAnaesthesiaType', 'anaesthesiatype', { hdnAnasthTypecode: 'code' });
Lookup('TxtAnaesthesiologist', 'doctor', { hdnanasthCode: 'code' });
Lookup('txtReq_Docname', 'doctor', { hiddocode: 'code' });
Lookup('TxtItemSurgeryName', 'surgery', { hidSurNameCode: 'code', hidSurTypeCode: 'typecode' });
Lookup('txtDSurName', 'doctor', { hidSurDocCode: 'code' });
Lookup('TxtDAnsName', 'doctor', { hidAnsDocCode: 'code' });
Lookup('TxtAnsType', 'anaesthesiatype', { hidAnsTypeCode: 'code' });
Lookup('txtDiagnosisName', 'diagnosis', { hidDiagnosisCode: 'code', hidMainDiagVersion: 'version' });
// A picked equipment is added at once, by the row's hidden Add.
Lookup('txtEquipment', 'equipment', { hdnEQCODE: 'code' }, function (input) {
    $('#' + input.id.replace('txtEquipment', 'btnaddEquipment')).click();
});
