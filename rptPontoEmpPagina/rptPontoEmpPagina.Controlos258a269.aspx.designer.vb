Partial Public Class relatorios_rptPontoEmpPagina
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    '''<summary>
    '''grdDados258 control.
    '''</summary>
    Protected WithEvents grdDados258 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado258 control.
    '''</summary>
    Protected WithEvents pnlNumeroEmpregado258 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo259 control.
    '''</summary>
    Protected WithEvents lbl_Titulo259 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho259 control.
    '''</summary>
    Protected WithEvents ImgCabecalho259 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa259 control.
    '''</summary>
    Protected WithEvents lblNomeEmpresa259 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos259 control.
    '''</summary>
    Protected WithEvents lblCronos259 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo259 control.
    '''</summary>
    Protected WithEvents lblTitulo259 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados259 control.
    '''</summary>
    Protected WithEvents grdDados259 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado259 control.
    '''</summary>
    Protected WithEvents pnlNumeroEmpregado259 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo260 control.
    '''</summary>
    Protected WithEvents lbl_Titulo260 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho260 control.
    '''</summary>
    Protected WithEvents ImgCabecalho260 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa260 control.
    '''</summary>
    Protected WithEvents lblNomeEmpresa260 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos260 control.
    '''</summary>
    Protected WithEvents lblCronos260 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo260 control.
    '''</summary>
    Protected WithEvents lblTitulo260 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados260 control.
    '''</summary>
    Protected WithEvents grdDados260 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado260 control.
    '''</summary>
    Protected WithEvents pnlNumeroEmpregado260 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo261 control.
    '''</summary>
    Protected WithEvents lbl_Titulo261 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho261 control.
    '''</summary>
    Protected WithEvents ImgCabecalho261 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa261 control.
    '''</summary>
    Protected WithEvents lblNomeEmpresa261 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos261 control.
    '''</summary>
    Protected WithEvents lblCronos261 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo261 control.
    '''</summary>
    Protected WithEvents lblTitulo261 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados261 control.
    '''</summary>
    Protected WithEvents grdDados261 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado261 control.
    '''</summary>
    Protected WithEvents pnlNumeroEmpregado261 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo262 control.
    '''</summary>
    Protected WithEvents lbl_Titulo262 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho262 control.
    '''</summary>
    Protected WithEvents ImgCabecalho262 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa262 control.
    '''</summary>
    Protected WithEvents lblNomeEmpresa262 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos262 control.
    '''</summary>
    Protected WithEvents lblCronos262 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo262 control.
    '''</summary>
    Protected WithEvents lblTitulo262 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados262 control.
    '''</summary>
    Protected WithEvents grdDados262 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado262 control.
    '''</summary>
    Protected WithEvents pnlNumeroEmpregado262 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo263 control.
    '''</summary>
    Protected WithEvents lbl_Titulo263 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho263 control.
    '''</summary>
    Protected WithEvents ImgCabecalho263 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa263 control.
    '''</summary>
    Protected WithEvents lblNomeEmpresa263 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos263 control.
    '''</summary>
    Protected WithEvents lblCronos263 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo263 control.
    '''</summary>
    Protected WithEvents lblTitulo263 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados263 control.
    '''</summary>
    Protected WithEvents grdDados263 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado263 control.
    '''</summary>
    Protected WithEvents pnlNumeroEmpregado263 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo264 control.
    '''</summary>
    Protected WithEvents lbl_Titulo264 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho264 control.
    '''</summary>
    Protected WithEvents ImgCabecalho264 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa264 control.
    '''</summary>
    Protected WithEvents lblNomeEmpresa264 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos264 control.
    '''</summary>
    Protected WithEvents lblCronos264 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo264 control.
    '''</summary>
    Protected WithEvents lblTitulo264 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados264 control.
    '''</summary>
    Protected WithEvents grdDados264 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado264 control.
    '''</summary>
    Protected WithEvents pnlNumeroEmpregado264 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo265 control.
    '''</summary>
    Protected WithEvents lbl_Titulo265 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho265 control.
    '''</summary>
    Protected WithEvents ImgCabecalho265 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa265 control.
    '''</summary>
    Protected WithEvents lblNomeEmpresa265 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos265 control.
    '''</summary>
    Protected WithEvents lblCronos265 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo265 control.
    '''</summary>
    Protected WithEvents lblTitulo265 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados265 control.
    '''</summary>
    Protected WithEvents grdDados265 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado265 control.
    '''</summary>
    Protected WithEvents pnlNumeroEmpregado265 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo266 control.
    '''</summary>
    Protected WithEvents lbl_Titulo266 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho266 control.
    '''</summary>
    Protected WithEvents ImgCabecalho266 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa266 control.
    '''</summary>
    Protected WithEvents lblNomeEmpresa266 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos266 control.
    '''</summary>
    Protected WithEvents lblCronos266 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo266 control.
    '''</summary>
    Protected WithEvents lblTitulo266 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados266 control.
    '''</summary>
    Protected WithEvents grdDados266 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado266 control.
    '''</summary>
    Protected WithEvents pnlNumeroEmpregado266 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo267 control.
    '''</summary>
    Protected WithEvents lbl_Titulo267 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho267 control.
    '''</summary>
    Protected WithEvents ImgCabecalho267 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa267 control.
    '''</summary>
    Protected WithEvents lblNomeEmpresa267 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos267 control.
    '''</summary>
    Protected WithEvents lblCronos267 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo267 control.
    '''</summary>
    Protected WithEvents lblTitulo267 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados267 control.
    '''</summary>
    Protected WithEvents grdDados267 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado267 control.
    '''</summary>
    Protected WithEvents pnlNumeroEmpregado267 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo268 control.
    '''</summary>
    Protected WithEvents lbl_Titulo268 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho268 control.
    '''</summary>
    Protected WithEvents ImgCabecalho268 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa268 control.
    '''</summary>
    Protected WithEvents lblNomeEmpresa268 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblCronos268 control.
    '''</summary>
    Protected WithEvents lblCronos268 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTitulo268 control.
    '''</summary>
    Protected WithEvents lblTitulo268 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''grdDados268 control.
    '''</summary>
    Protected WithEvents grdDados268 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlNumeroEmpregado268 control.
    '''</summary>
    Protected WithEvents pnlNumeroEmpregado268 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''lbl_Titulo269 control.
    '''</summary>
    Protected WithEvents lbl_Titulo269 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ImgCabecalho269 control.
    '''</summary>
    Protected WithEvents ImgCabecalho269 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''lblNomeEmpresa269 control.
    '''</summary>
    Protected WithEvents lblNomeEmpresa269 As Global.System.Web.UI.WebControls.Label

End Class
