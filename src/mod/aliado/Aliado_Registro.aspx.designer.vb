Option Strict On
Option Explicit On


Partial Public Class registro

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
    Protected WithEvents ctr_headerID As ctr_header

    '''<summary>
    '''lstProvID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstProvID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''inpNombreAldoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpNombreAldoID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''inpRznSocialAldoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpRznSocialAldoID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''lstTipoRifID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstTipoRifID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''inpRifAldoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpRifAldoID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''lstTipoAliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lstTipoAliadoID As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''inpEmail1AldoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpEmail1AldoID As Global.System.Web.UI.HtmlControls.HtmlInputControl

    '''<summary>
    '''inpEmail2AldoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpEmail2AldoID As Global.System.Web.UI.HtmlControls.HtmlInputControl

    '''<summary>
    '''inpTlfnoAldoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpTlfnoAldoID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''inpCeluAldoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpCeluAldoID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''inpFecCaptaID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpFecCaptaID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''inpPorcComsnAldoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpPorcComsnAldoID As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''inpDireccAldoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpDireccAldoID As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''inpNotasAldoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents inpNotasAldoID As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''plhAlert_regAldoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents plhAlert_regAldoID As Global.System.Web.UI.WebControls.PlaceHolder

    '''<summary>
    '''ctr_footerID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ctr_footerID As ctr_footer
End Class
