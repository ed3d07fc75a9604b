<%@ Page EnableEventValidation="false" Language="vb" AutoEventWireup="false"
    CodeFile="EMRDynamicComplaintsEntry.aspx.vb" Inherits="EMR_EMRIPDynamicPageGeneration" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title></title>
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../css/NSStyle.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet"
        type="text/css" />
    <link href="../CSS/jquery.datetimepicker.css" rel="stylesheet" type="text/css" />
    <script>
        $(document).ready(function () {
            //Previous List Jquery Event------------------------------------>
            // LoadDiagnosis();
            DefaultRestore();
            if ('<%= HttpUtility.JavaScriptStringEncode(Request("Goto")) %>' == "Y") {
                $("#Divgotosettings").show();
            } else {
                $("#Divgotosettings").hide();
            }

            if ('<%= HttpUtility.JavaScriptStringEncode(Request("CallFrom")) %>' != "Follow") {
                var RequestUrl = "../AjaxRequest.aspx?ReqType=EMR-GetMedicine&DoCode=" + '<%= HttpUtility.JavaScriptStringEncode(Request("DoCode")) %>' + "&Filter=" + escape(sCurWord) + "&Mode=MEDICINE&Favourite=" + favourite + "&Pt_no=" + '<%= HttpUtility.JavaScriptStringEncode(Request("Pt_no")) %>' + "&AllergyDisp=" + allergyDisp + "&ConsultType=O&PharmacyCode=";


                 //   RequestUrl = "../AjaxRequest.aspx?ReqType=EMR-GetMedicine&DoCode=" + '<%= HttpUtility.JavaScriptStringEncode(Request("DoCode")) %>' + "&Favourite=" + favourite + "&Filter=" + escape(sCurWord) + "&Mode=MEDICINE&Pt_no=" + '<%= HttpUtility.JavaScriptStringEncode(Request("Pt_no")) %>' + "&PharmacyCode=&ConsultType=O&AnyWhereSearch=" + favourite + "";

                    RequestUrl = "../AjaxRequest.aspx?ReqType=EMR-GetExternalMedicine&DoCode=" + '<%= HttpUtility.JavaScriptStringEncode(Request("DoCode")) %>' + "&Filter=" + escape(sCurWord) + "&Mode=MEDICINE&Favourite=" + favourite + "&Pt_no=" + '<%= HttpUtility.JavaScriptStringEncode(Request("Pt_no")) %>';

            }

            var reqMaximise = '<%= HttpUtility.JavaScriptStringEncode(Request("Maximise")) %>';
            if (reqMaximise != "N" || reqMaximise == undefined) {
                CallDefault();
            }

            CheckTemplate();
            var nTemplate = '<%= HttpUtility.JavaScriptStringEncode(Request("Template")) %>';
            var cCmd = new CommandTracker();

            function toChar(c) {
                return String.fromCharCode(48 + parseInt(c));
            }
            cCmd.add('+0', function () {
                $("#10451 option").eq(0).removeAttr('selected');
            });

            cCmd.add('+2', function () {
                $("#10451 option").eq(2).attr('selected', 'selected');
            });

            cCmd.add('+3', function () {
                $("#10451 option").eq(3).attr('selected', 'selected');
            });

            $(document).on("keyup", function (el) {

                if (el.ctrlKey && $('#10451').is(':visible')) {
                    cCmd.checkKeypress(toChar(el.keyCode));
                }
            });
<%= HttpUtility.JavaScriptStringEncode(Request("IpNo")) %>';
                    var EDNType = '<%= HttpUtility.JavaScriptStringEncode(Request("PageType")) %>
            var popupHeader = 'Assign Template';

            var paramData = {};

            paramData.PageName = 'EMRDialysisTemplateUtil.js';
<%= HttpUtility.JavaScriptStringEncode(Request("CallFrom")) %>
                paramData.EpisNo = '<%= HttpUtility.JavaScriptStringEncode(Request("Pt_No")) %>';
                        paramData.VisitNo = '<%= HttpUtility.JavaScriptStringEncode(Request("VisitNo")) %>';
                        paramData.DoCode = '<%= HttpUtility.JavaScriptStringEncode(Request("DoCode")) %>';
                        paramData.CallFrom = '<%= HttpUtility.JavaScriptStringEncode(Request("CallFrom")) %>';

            var data;

            if ('<%= HttpUtility.JavaScriptStringEncode(Request("CallFrom")) %><%= HttpUtility.JavaScriptStringEncode(Request("CallFrom")) %><%= HttpUtility.JavaScriptStringEncode(Request("CallFrom")) %>' != "Follow") {
                if ($("#chkForTextBox_10133").is(':checked')) {
                    $("#10133").removeAttr('disabled', 'disabled');
                }
            }

            if ('<%= HttpUtility.JavaScriptStringEncode(Request("CallFrom")) %>' == "Follow") {
                $("#10403").attr('disabled', 'disabled');
            }

            if ('<%= HttpUtility.JavaScriptStringEncode(Request("CallFrom")) %><%= HttpUtility.JavaScriptStringEncode(Request("CallFrom")) %>' != "Follow") {
                if ($("#chkForTextBox_10338").is(':checked')) {
                    $("#10338").removeAttr('disabled', 'disabled');
                }
            }

            if ('<%= HttpUtility.JavaScriptStringEncode(Request("CallFrom")) %>' != "Follow") {
                if ($("#chkForTextBox_10355").is(':checked')) {
                    $("#10355").removeAttr('disabled', 'disabled');
                }
            }
            if ('<%= HttpUtility.JavaScriptStringEncode(Request("CallFrom")) %>' == "Follow") {
                $("#NeckStiffnessY,#NeckStiffnessN").each(function (index) {
                    OnEditableCheckBoxDisable(this);
                });
                $("#ntLimitRt,#ntLimitLt,#ntLimitUp,#ntLimitDown").hide();
            }
<%= HttpUtility.JavaScriptStringEncode(Request("Maximise")) %><%= HttpUtility.JavaScriptStringEncode(Request("Template")) %><%= HttpUtility.JavaScriptStringEncode(Request("Template")) %>';
                var sMaximise = '<%= HttpUtility.JavaScriptStringEncode(Request("Maximise")) %>';

            $(document).keydown(function (e) {

                if (e.which == 115 /* S Key*/) {
                    if (e.altKey) {
                        if (sMaximise == "Y") {
                            SaveDynamicOPIPRecords(EpiNo, false, function () {
                            });
                        }
                    }
                }
                else if (e.which == 110) {
                    if (e.altKey) {

                        if (sMaximise == "Y") {
                            $("#BtnNew").click();
                        }
                    }
                } else if (e.which == 46) { //del key pressed
                    if (e.ctrlKey) {
                        if ($("#10451").is(":visible")) {
                            $("#10451 option").eq(0).removeAttr('selected');
                        }

                    }
                } else if (e.which == 109) { //minus key pressed
                    if (sMaximise == "Y") {
                        if (e.ctrlKey) {
                            if ($("#10451").is(":visible")) {
                                $("#10451 option").eq(0).removeAttr('selected');
                            }

                        }
                    }
                } else if (e.which == 54 || e.keyCode == 38) {
                    if (sMaximise == "Y") {
                        if (e.ctrlKey) {
                            if ($("#10451").is(":visible")) {
                                $("#10451 option").eq(2).attr('selected', 'selected');
                            }

                        }
                    }

                }
                else if (e.which == 55 || e.keyCode == 39) {
                    if (sMaximise == "Y") {
                        if (e.ctrlKey) {
                            if ($("#10451").is(":visible")) {
                                $("#10451 option").eq(3).attr('selected', 'selected');
                            }

                        }
                    }
                }

            });
<%= HttpUtility.JavaScriptStringEncode(Request("Template")) %>
            // Preceding Data
            var sCurrentWarning = 'You are trying to navigate to the previous data before saving the current data.';
            $("#div_btnPrevList").on('click', function (e) {
                var div_ChkList = $("#div_prevList");
                var navListBtn = $(this);
                var eOffset = navListBtn.offset();
                var tabLogLeft = eOffset.left;
                $("#div_PageLog").hide();

                if ($(div_ChkList).css('display') == 'none') {
                    $("#divGoTo").css('height', $("#div_prevList").css('height'));

                    $(div_ChkList).css({
                        'top': $(navListBtn).height(),
                        'left': tabLogLeft
                    }).show();
                    AddDoubleClickEvent($("#rptrShowPrevListEntry tr"), "", GetPreceedingData);
                    var removeExtrBtnEdit = $("input[name='ExtrBtnEdit']");
                    $.each(removeExtrBtnEdit, function (index) {
                        $(this).attr("disabled", true)
                    });
                } else {
                    $(div_ChkList).hide();
                }

            });
<%= HttpUtility.JavaScriptStringEncode(Request("pt_no")) %>' + '&VisitNo=' + '<%= HttpUtility.JavaScriptStringEncode(Request("VisitNo")) %>' + '&DoCode=' + '<%= HttpUtility.JavaScriptStringEncode(Request("Docode")) %>' + '&VisitDate=' + '<%= HttpUtility.JavaScriptStringEncode(Request("VisitDate")) %><%= HttpUtility.JavaScriptStringEncode(Request("pt_no")) %>' + '&VisitNo=' + '<%= HttpUtility.JavaScriptStringEncode(Request("VisitNo")) %>' + '&DoCode=' + '<%= HttpUtility.JavaScriptStringEncode(Request("Docode")) %>' + '&VisitDate=' + '<%= HttpUtility.JavaScriptStringEncode(Request("VisitDate")) %><%= HttpUtility.JavaScriptStringEncode(Request("pt_no")) %>' + '&VisitNo=' + '<%= HttpUtility.JavaScriptStringEncode(Request("VisitNo")) %>' + '&DoCode=' + '<%= HttpUtility.JavaScriptStringEncode(Request("Docode")) %>' + '&VisitDate=' + '<%= HttpUtility.JavaScriptStringEncode(Request("VisitDate")) %><%= HttpUtility.JavaScriptStringEncode(Request("pt_no")) %>' + '&VisitNo=' + '<%= HttpUtility.JavaScriptStringEncode(Request("VisitNo")) %>' + '&DoCode=' + '<%= HttpUtility.JavaScriptStringEncode(Request("Docode")) %>' + '&VisitDate=' + '<%= HttpUtility.JavaScriptStringEncode(Request("VisitDate")) %>
            // Content Log
            var CurrentWarning = 'You are trying to navigate to the Content Log before saving the current data.';
            $("#div_btnPageLog").on('click', function (e) {
                var div_PageLog = $("#div_PageLog");
                var btnPageLog = $(this);
                var eOffset = btnPageLog.offset();
                var tabLogLeft = eOffset.left;
                $("#div_prevList").hide();

                if ($(div_PageLog).css('display') == 'none') {
                    $("#divGoTo").css('height', $("#div_PageLog").css('height'));

                    $(div_PageLog).css({
                        'top': $(btnPageLog).height(),
                        'left': tabLogLeft
                    }).show();
                    AddDoubleClickEvent($("#rptrPageLogList tr"), 'rptrPageLogList', GetPageLog);
                    var removeExtrBtnEdit = $("input[name='ExtrBtnEdit']");
                    $.each(removeExtrBtnEdit, function (index) {
                        $(this).attr("disabled", true)
                    });
                } else {
                    $(div_PageLog).hide();
                }

            });

        });
    </script>
</head>
<body style="overflow: hidden;">
    <form id="form1" runat="server">
        <div id="div_pageTitle" runat="server" class="TitleDisplay">
        </div>
        <asp:ScriptManager ID="ScriptManager1" runat="server">
        </asp:ScriptManager>
        <asp:UpdateProgress ID="UpdateProgress1" runat="server">
            <ProgressTemplate>
                <div class="divNormalMessage">
                    Processing.. Please Wait...</div>
            </ProgressTemplate>
        </asp:UpdateProgress>
        <asp:UpdatePanel ID="UpdatePanel1" runat="server">
            <Triggers>
                <asp:AsyncPostBackTrigger ControlID="btnEnterComplaints" EventName="ServerClick" />
                <asp:AsyncPostBackTrigger ControlID="btnGetBMI" EventName="ServerClick" />
            </Triggers>
            <ContentTemplate>
                <div id="divGoto" runat="server" style="display: none;">
                </div>
                <input type="hidden" id="hdnChanged" runat="server" />
                <div id="div_pageStateVariable">
                    <input type="hidden" id="hdnOpnKey" runat="server" value="0" />
                    <input type="hidden" id="hdnIcnSlno" runat="server" />
                    <input type="hidden" id="hdnPageType" runat="server" />
                    <input type="hidden" id="hdnLogPageCall" runat="server" />
                    <input type="hidden" id="hdnLogSlno" runat="server" />
                </div>
                <div class="LeftRedBoxStyle" style="margin-top: -35px;">
                    <div style="margin-left: -15px;">
                        <div style="float: left; display: inline">
                            <div id="div_btnPrevList" runat="server" class="MenuList">
                                Preceding Data</div>
                            <div id="div_Repeat" runat="server" class="MenuList" style="margin-left: 105px; margin-top: -26px;
                                width: auto;">
                                Content Log</div>
                            <div id="div_prevList" runat="server" class="LGBorder LGShadow MenuDropDown" style="display: none">
                                <asp:Repeater ID="rptrShowPrevListEntry" runat="server">
                                    <HeaderTemplate>
                                    </HeaderTemplate>
                                    <ItemTemplate>
                                        <tr class="ItemRowSel">
                                            <td style="display: none">
                                                <%--OpnKey#IcnSlno--%>
                                                <asp:Button Style="padding: 2px" CommandName="GetRowEntry" CssClass="NewButton" ID="ExtrBtnEdit"
                                                    runat="server" data-opnkey='<%# Container.DataItem("opnKey") %>'
                                                    data-icdslno='<%# Container.DataItem("IcnSlno") %>'
                                                    Text='<%# Container.DataItem("IcdEntDate") %>'
                                                    ToolTip="Entry Date" UseSubmitBehavior="false" />
                                                <input type="hidden" id="hdnPrevopnKey" runat="server" value='<%# Container.DataItem("opnKey") %>' />
                                                <input type="hidden" id="hdnPrevIcnSlno" runat="server" value='<%# Container.DataItem("IcnSlno") %>' />
                                                <input type="hidden" id="hdnPrevIcdEntDate" runat="server" value='<%# Container.DataItem("IcdEntDate") %>' />
                                                <input type="hidden" id="hdnPrevSelected" runat="server" value='<%# Container.DataItem("RowSel") %>' />
                                            </td>
                                            <td>
                                                Data Entry On:
                                                <%# Container.DataItem("IcdEntDate") %>
                                            </td>
                                        </tr>
                                    </ItemTemplate>
                                    <FooterTemplate>
                                        </table>
                                    </FooterTemplate>
                                </asp:Repeater>
                            </div>
                        </div>
                        <div style="float: left; display: inline">
                            <div id="div_btnPageLog" runat="server" class="MenuList" style="display: none">
                                Log
                            </div>
                            <div id="div_PageLog" runat="server" class="LGBorder LGShadow MenuDropDown" style="display: none">
                                <asp:Repeater ID="rptrPageLogList" runat="server">
                                    <HeaderTemplate>
                                    </HeaderTemplate>
                                    <ItemTemplate>
                                        <tr class="LogItemRowSel">
                                            <td style="display: none">
                                                <asp:Button Style="padding: 2px" CommandName="GetRowEntry" CssClass="NewButton" ID="ExtrBtnEdit"
                                                    runat="server" data-opnkey='<%# Container.DataItem("opnKey") %>'
                                                    data-logslno='<%# Container.DataItem("LogSlno") %>'
                                                    data-icdslno='<%# Container.DataItem("IcnSlno") %>'
                                                    Text='<%# Container.DataItem("LOG_DATE") %>'
                                                    ToolTip="Entry Date" UseSubmitBehavior="false" />
                                            </td>
                                            <td style="text-align: center;">
                                                <%# CDate(Container.DataItem("LOG_DATE")).ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) %>
                                            </td>
                                        </tr>
                                    </ItemTemplate>
                                    <FooterTemplate>
                                        </table>
                                    </FooterTemplate>
                                </asp:Repeater>
                            </div>
        </div>
        <label for="txt_DateTime" style="padding-left: 15px">
            Date & Time:</label>
        <input type="text" id="txt_DateTime" runat="server" style="width: 150px;" />
                            </td>
                            <td>
                                <label for="txt_doctorName" style="padding-right: 5px">
                                    Doctor</label>
                                <input type="text" id="txt_doctorName" runat="server" class="clsDictList" disabled="disabled" /><input id="hdnDocName" type="hidden" runat="server" /><input id="hdnDocCode" type="hidden" runat="server" />
                    <asp:PlaceHolder ID="PlsHldrDynamicContent" runat="server">
                    </asp:PlaceHolder>
                    <%-- Used to Get multiple Values from Medicine Query Listbox --%>
                    <input type="hidden" id="hdnMedName" runat="server" />
                    <input type="hidden" id="hdnMedCode" runat="server" />
                    <input type="hidden" id="CtrlId" runat="server" />
                    <input type="button" id="btnEnterComplaints" runat="server" style="display: none;" />
                    <input type="button" id="btnGetBMI" runat="server" style="display: none;" />
                    <input type="hidden" id="hdnEnterComplaints" runat="server" />
                    <input type="hidden" id="hdnComplaint" runat="server" />
                    <input type="hidden" id="hdnCurrentMedi" runat="server" />
                    <input type="hidden" id="hdnPalpation" runat="server" />
                    <input type="hidden" id="hdnJointplay" runat="server" />
                    <input type="hidden" id="hdnROM" runat="server" />
                    <input type="hidden" id="hdnNeuroMotor" runat="server" />
                    <input type="hidden" id="hdnNeuroSensory" runat="server" />
                    <input type="hidden" id="hdnNeuroReflexes" runat="server" />
                    <input type="hidden" id="hdnSpecialTest" runat="server" />
                    <input type="hidden" id="hdnPatientEducation" runat="server" />
                    <input type="hidden" id="hidDivText" runat="server" />
                    <input type="hidden" id="hidDivTxt1" runat="server" />
                    <input type="hidden" id="hidDuration" runat="server" />
                    <input type="hidden" id="hidAppoint" runat="server" />
                    <input type="hidden" id="hidDivSystemsReview" runat="server" />
                    <input type="hidden" id="hidChkOnsetValid" runat="server" />
                    <input type="hidden" id="hidChkCharacterValid" runat="server" />
                    <input type="hidden" id="hidChkReferralValid" runat="server" />
                    <input type="hidden" id="hidAggFactorsValid" runat="server" />
                    <input type="hidden" id="hidRelFactorsValid" runat="server" />
                    <input type="hidden" id="hidTreatRecValid" runat="server" />
                    <input type="hidden" id="hidPrevEpisodeValid" runat="server" />
                    <input type="hidden" id="hidSystemsRevValid" runat="server" />
                    <input type="hidden" id="hidHistoryValid" runat="server" />
                    <input type="hidden" id="hidChildbirthValid" runat="server" />
                    <input type="hidden" id="hidFamilyValid" runat="server" />
                    <input type="hidden" id="hidPastMediValid" runat="server" />
                    <input type="hidden" id="hidLabValid" runat="server" />
                    <input type="hidden" id="hidPatientRecValid" runat="server" />
                    <input type="hidden" id="hidPatientFeelValid" runat="server" />
                    <input type="hidden" id="hidPainValid" runat="server" />
                    <input type="hidden" id="hidROMValid" runat="server" />
                    <input type="hidden" id="hidPatScheduledValid" runat="server" />
                    <input type="hidden" id="hidPatTreatValid" runat="server" />
                    <input type="hidden" id="hidRationalVal1" runat="server" />
                    <input type="hidden" id="hidRationalVal2" runat="server" />
                    <input type="hidden" id="hidRationalVal3" runat="server" />
                    <input type="hidden" id="hidRationalVal4" runat="server" />
                    <input type="hidden" id="hidRationalVal5" runat="server" />
                    <input type="hidden" id="hidRationalVal6" runat="server" />
                    <input type="hidden" id="hidRationalVal7" runat="server" />
                    <input type="hidden" id="hidRationalVal8" runat="server" />
                    <input type="hidden" id="hidRationalVal9" runat="server" />
                    <input type="hidden" id="hdnBMI" runat="server" />
                    <input type="hidden" id="hdnSeverity" runat="server" value="10035" />
                    <input type="hidden" id="hdnSeverityDet" runat="server" />
                    <input type="hidden" id="hdnComp" runat="server" value="10003" />
                    <input type="hidden" id="hdnSpine" runat="server" />
                    <input type="hidden" id="hdnUpper" runat="server" />
                    <input type="hidden" id="hdnLower" runat="server" />
                    <input type="hidden" id="hdnAcute" runat="server" value="10016" />
                    <input type="hidden" id="hdnChronic" runat="server" value="10017" />
                    <input type="hidden" id="hdnCompLeft" runat="server" value="10008" />
                    <input type="hidden" id="hdnCompRight" runat="server" value="10009" />
                    <input type="hidden" id="hdnDuration" runat="server" value="10022" />
                    <input type="hidden" id="hdnDuratNum" runat="server" value="10444" />
                    <input type="hidden" id="hdnDuratPeriod" runat="server" value="10445" />
                    <input type="hidden" id="hdnDuratText" runat="server" value="10379" />
                    <input type="hidden" id="hdnCompDetails" runat="server" value="10371" />
                    <input type="hidden" id="hdnCompChektxt" runat="server" value="10037" />
                    <input type="hidden" id="hdnNextAppoint" runat="server" value="10446" />
                    <input type="hidden" id="hdnROMActive" runat="server" value="10179" />
                    <input type="hidden" id="hdnROMPassive" runat="server" value="10180" />
                    <input type="hidden" id="hdnROMLimit" runat="server" value="10181" />
                    <input type="hidden" id="hdnROMPain" runat="server" value="10182" />
                    <input type="hidden" id="hdnROMLeft" runat="server" value="10366" />
                    <input type="hidden" id="hdnROMRight" runat="server" value="10367" />
                    <input type="hidden" id="hdnROMInternal" runat="server" value="10196" />
                    <input type="hidden" id="hdnROMExternal" runat="server" value="10197" />
                    <input type="hidden" id="hdnROMFill" runat="server" value="10172" />
                    <input type="hidden" id="hdnROMEntry" runat="server" value="10461" />
                    <input type="hidden" id="hdnROMDetails" runat="server" value="10194" />
                    <input type="hidden" id="hdnPatEducation" runat="server" value="10321" />
                    <input type="hidden" id="hdnPatMain" runat="server" value="10323" />
                    <input type="hidden" id="hdnPatSub" runat="server" value="10380" />
                    <input type="hidden" id="hdnPatRational" runat="server" value="10324" />
                    <input type="hidden" id="hdnComplaintVal" runat="server" />
</div>
                <div id="divFooterTools" runat="server" class="LGBorder LGShadow" style="position: fixed;
                    bottom: -4px; left: 0px; background-color: #f1f1f1; width: 100%; padding: 10px;
                    text-align: right">
                    <input id="btnFillTemplate" type="button" style="font-weight: normal;
                        display: none; position: absolute; margin-top: -60px; left: 92%; box-shadow: 2px 3px 3px 3px rgb(143, 218, 247);
                        font-weight: bold;" value="Fill Up" class="NewButton"
                        runat="server" />
                    <input id="BtnNew" type="button" runat="server" class="NewButton eventNew" style="font-weight: normal;
                        margin-right: 40px; display: none;" value="New[Alt+N]" />
                    <input id="btSave" type="button" runat="server" class="NewButton" style="font-weight: normal; margin-right: 40px;
                        font-weight: bold;" value="Save [Alt+S]" />
                    <input id="btnDummy" type="button" style="display: none;" runat="server" />
                </div>
            </ContentTemplate>
        </asp:UpdatePanel>
    </div>
    </form>
</body>
</html>
