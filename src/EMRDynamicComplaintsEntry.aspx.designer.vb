Option Strict On
Option Explicit On

Partial Public Class EMR_EMRIPDynamicPageGeneration
    Inherits System.Web.UI.Page

    '''<summary>
    '''btnGetBMI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnGetBMI As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''hdnEnterComplaints control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnEnterComplaints As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnComplaint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnComplaint As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnCurrentMedi control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnCurrentMedi As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnPalpation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnPalpation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnJointplay control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnJointplay As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnROM control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnROM As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnNeuroMotor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnNeuroMotor As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnNeuroSensory control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnNeuroSensory As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnNeuroReflexes control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnNeuroReflexes As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnSpecialTest control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnSpecialTest As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnPatientEducation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnPatientEducation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDivText control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDivText As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDivTxt1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDivTxt1 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDuration control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDuration As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidAppoint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidAppoint As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidDivSystemsReview control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDivSystemsReview As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidChkOnsetValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidChkOnsetValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidChkCharacterValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidChkCharacterValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidChkReferralValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidChkReferralValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidAggFactorsValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidAggFactorsValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidRelFactorsValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRelFactorsValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidTreatRecValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidTreatRecValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidPrevEpisodeValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPrevEpisodeValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidSystemsRevValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidSystemsRevValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidHistoryValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidHistoryValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidChildbirthValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidChildbirthValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidFamilyValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidFamilyValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidPastMediValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPastMediValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidLabValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidLabValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidPatientRecValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPatientRecValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidPatientFeelValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPatientFeelValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidPainValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPainValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidROMValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidROMValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidPatScheduledValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPatScheduledValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidPatTreatValid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPatTreatValid As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidRationalVal1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRationalVal1 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidRationalVal2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRationalVal2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidRationalVal3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRationalVal3 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidRationalVal4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRationalVal4 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidRationalVal5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRationalVal5 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidRationalVal6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRationalVal6 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidRationalVal7 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRationalVal7 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidRationalVal8 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRationalVal8 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidRationalVal9 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidRationalVal9 As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnBMI control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnBMI As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnSeverity control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnSeverity As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnSeverityDet control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnSeverityDet As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnComp control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnComp As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnSpine control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnSpine As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnUpper control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnUpper As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnLower control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnLower As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnAcute control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnAcute As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnChronic control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnChronic As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnCompLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnCompLeft As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnCompRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnCompRight As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnDuration control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnDuration As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnDuratNum control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnDuratNum As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnDuratPeriod control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnDuratPeriod As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnDuratText control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnDuratText As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnCompDetails control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnCompDetails As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnCompChektxt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnCompChektxt As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnNextAppoint control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnNextAppoint As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnROMActive control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnROMActive As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnROMPassive control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnROMPassive As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnROMLimit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnROMLimit As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnROMPain control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnROMPain As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnROMLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnROMLeft As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnROMRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnROMRight As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnROMInternal control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnROMInternal As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnROMExternal control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnROMExternal As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnROMFill control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnROMFill As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnROMEntry control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnROMEntry As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnROMDetails control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnROMDetails As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnPatEducation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnPatEducation As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnPatMain control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnPatMain As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnPatSub control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnPatSub As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnPatRational control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnPatRational As Global.System.Web.UI.HtmlControls.HtmlInputHidden
End Class
