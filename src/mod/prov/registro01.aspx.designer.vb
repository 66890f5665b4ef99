Option Strict On
Option Explicit On


Partial Public Class registro1

    '''<summary>
    '''form1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ctr_headerID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ctr_headerID As Global.VipLoungeAdm.ctr_header

    '''<summary>
    '''lstAliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstAliadoID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''inpProvNombreID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpProvNombreID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''inpProvRznScialID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpProvRznScialID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''lstProvTipoRifID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstProvTipoRifID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''inpProvRifID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpProvRifID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''inpProvEmail1ID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpProvEmail1ID As Global.System.Web.UI.HtmlControls.HtmlInputControl

    '''<summary>
    '''inpProvEmail2ID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpProvEmail2ID As Global.System.Web.UI.HtmlControls.HtmlInputControl

    '''<summary>
    '''inpProvTlfno1ID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpProvTlfno1ID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''inpProvTlfno2ID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpProvTlfno2ID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''chk_adc01ID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chk_adc01ID As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''lblchk01 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblchk01 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''chk_adc02ID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chk_adc02ID As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''lblchk02 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblchk02 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''chk_adc03ID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents chk_adc03ID As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''lblchk03 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblchk03 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''inpFecCaptaID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpFecCaptaID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''inpProvDireccionID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpProvDireccionID As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''btnRegProvID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnRegProvID As Global.System.Web.UI.HtmlControls.HtmlButton

    '''<summary>
    '''plhAlert_regProvID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents plhAlert_regProvID As Global.System.Web.UI.WebControls.PlaceHolder
End Class
