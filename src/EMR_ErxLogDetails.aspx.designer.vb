Partial Public Class EMR_ErxLogDetails

    '''<summary>
    '''Head1 control.
    '''</summary>
    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead

    '''<summary>
    '''ScriptManager1 control.
    '''</summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''divLoadMessage control.
    '''</summary>
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''hdnremarks control.
    '''</summary>
    Protected WithEvents hdnremarks As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnBmcSlno control.
    '''</summary>
    Protected WithEvents hdnBmcSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnPdCode control.
    '''</summary>
    Protected WithEvents hdnPdCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdndocode control.
    '''</summary>
    Protected WithEvents hdndocode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Txtptno control.
    '''</summary>
    Protected WithEvents Txtptno As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TxtPtname control.
    '''</summary>
    Protected WithEvents TxtPtname As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtDoctor control.
    '''</summary>
    Protected WithEvents txtDoctor As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''btnSearch control.
    '''</summary>
    Protected WithEvents btnSearch As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''btnClear control.
    '''</summary>
    Protected WithEvents btnClear As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''txtFromDate control.
    '''</summary>
    Protected WithEvents txtFromDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''TxtToDate control.
    '''</summary>
    Protected WithEvents TxtToDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''AppSearch control.
    '''</summary>
    Protected WithEvents AppSearch As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''UpdatePanel1 control.
    '''</summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''rptErx control.
    '''</summary>
    Protected WithEvents rptErx As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''updPanel1 control.
    '''</summary>
    Protected WithEvents updPanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''ApprovalDiv control.
    '''</summary>
    Protected WithEvents ApprovalDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''form1 control.
    '''</summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
End Class
