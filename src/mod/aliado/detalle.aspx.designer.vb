Partial Public Class detalle1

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
    '''plhAlertDetlID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents plhAlertDetlID As Global.System.Web.UI.WebControls.PlaceHolder

    '''<summary>
    '''lbl_idAliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_idAliadoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_nameAliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_nameAliadoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_rznSocialAliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_rznSocialAliadoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_rifAliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_rifAliadoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_identfAliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_identfAliadoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_email1AliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_email1AliadoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_email2AliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_email2AliadoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_telfAliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_telfAliadoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_celAliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_celAliadoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_tipoAliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_tipoAliadoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_direccAliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_direccAliadoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_fecRegAliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_fecRegAliadoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lbl_porcComsnAliadoID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_porcComsnAliadoID As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''ctr_footerID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ctr_footerID As Global.VipLoungeAdm.ctr_footer
End Class
