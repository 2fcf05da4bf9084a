Partial Public Class relatorios_rptPontoEmpPagina
    Inherits System.Web.UI.Page

    '''<summary>
    '''ImgCabecalho280 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho280 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa280 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa280 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos280 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos280 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo280 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo280 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados280 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados280 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado280 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado280 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo281 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo281 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho281 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho281 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa281 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa281 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos281 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos281 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo281 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo281 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados281 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados281 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado281 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado281 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo282 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo282 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho282 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho282 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa282 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa282 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos282 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos282 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo282 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo282 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados282 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados282 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado282 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado282 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo283 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo283 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho283 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho283 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa283 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa283 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos283 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos283 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo283 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo283 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados283 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados283 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado283 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado283 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo284 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo284 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho284 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho284 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa284 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa284 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos284 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos284 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo284 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo284 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados284 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados284 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado284 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado284 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo285 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo285 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho285 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho285 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa285 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa285 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos285 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos285 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo285 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo285 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados285 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados285 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado285 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado285 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo286 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo286 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho286 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho286 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa286 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa286 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos286 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos286 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo286 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo286 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados286 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados286 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado286 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado286 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo287 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo287 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho287 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho287 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa287 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa287 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos287 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos287 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo287 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo287 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados287 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados287 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado287 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado287 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo288 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo288 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho288 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho288 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa288 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa288 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos288 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos288 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo288 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo288 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados288 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados288 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado288 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado288 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo289 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo289 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho289 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho289 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa289 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa289 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos289 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos289 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo289 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo289 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados289 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados289 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado289 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado289 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo290 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo290 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho290 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho290 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa290 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa290 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos290 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos290 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo290 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo290 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados290 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados290 As Global.System.Web.UI.WebControls.GridView
End Class
