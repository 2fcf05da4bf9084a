Partial Public Class relatorios_rptPontoEmpPagina
    Inherits System.Web.UI.Page

    '''<summary>
    '''lblCronos269 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos269 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo269 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo269 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados269 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados269 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado269 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado269 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo270 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo270 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho270 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho270 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa270 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa270 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos270 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos270 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo270 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo270 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados270 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados270 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado270 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado270 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo271 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo271 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho271 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho271 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa271 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa271 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos271 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos271 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo271 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo271 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados271 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados271 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado271 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado271 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo272 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo272 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho272 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho272 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa272 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa272 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos272 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos272 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo272 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo272 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados272 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados272 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado272 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado272 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo273 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo273 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho273 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho273 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa273 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa273 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos273 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos273 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo273 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo273 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados273 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados273 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado273 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado273 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo274 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo274 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho274 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho274 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa274 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa274 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos274 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos274 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo274 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo274 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados274 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados274 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado274 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado274 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo275 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo275 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho275 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho275 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa275 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa275 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos275 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos275 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo275 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo275 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados275 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados275 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado275 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado275 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo276 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo276 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho276 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho276 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa276 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa276 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos276 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos276 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo276 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo276 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados276 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados276 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado276 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado276 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo277 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo277 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho277 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho277 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa277 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa277 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos277 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos277 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo277 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo277 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados277 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados277 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado277 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado277 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo278 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo278 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho278 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho278 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa278 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa278 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos278 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos278 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo278 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo278 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados278 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados278 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado278 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado278 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo279 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo279 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho279 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ImgCabecalho279 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa279 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa279 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos279 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblCronos279 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo279 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTitulo279 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados279 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados279 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado279 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado279 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo280 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lbl_Titulo280 As Global.System.Web.UI.WebControls.Label

End Class
