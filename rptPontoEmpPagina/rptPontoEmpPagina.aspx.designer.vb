Partial Public Class relatorios_rptPontoEmpPagina
    Inherits System.Web.UI.Page

    '''<summary>
    '''Controle pnlNumeroEmpregado247.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado247 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lbl_Titulo248.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lbl_Titulo248 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ImgCabecalho248.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents ImgCabecalho248 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Controle lblNomeEmpresa248.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa248 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCronos248.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCronos248 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblTitulo248.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTitulo248 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle grdDados248.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents grdDados248 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle pnlNumeroEmpregado248.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado248 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lbl_Titulo249.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lbl_Titulo249 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ImgCabecalho249.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents ImgCabecalho249 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Controle lblNomeEmpresa249.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa249 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCronos249.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCronos249 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblTitulo249.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTitulo249 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle grdDados249.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents grdDados249 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle pnlNumeroEmpregado249.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado249 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lbl_Titulo250.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lbl_Titulo250 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ImgCabecalho250.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents ImgCabecalho250 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Controle lblNomeEmpresa250.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa250 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCronos250.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCronos250 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblTitulo250.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTitulo250 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle grdDados250.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents grdDados250 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle pnlNumeroEmpregado250.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado250 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lbl_Titulo251.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lbl_Titulo251 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ImgCabecalho251.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents ImgCabecalho251 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Controle lblNomeEmpresa251.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa251 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCronos251.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCronos251 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblTitulo251.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTitulo251 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle grdDados251.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents grdDados251 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle pnlNumeroEmpregado251.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado251 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lbl_Titulo252.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lbl_Titulo252 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ImgCabecalho252.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents ImgCabecalho252 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Controle lblNomeEmpresa252.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa252 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCronos252.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCronos252 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblTitulo252.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTitulo252 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle grdDados252.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents grdDados252 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle pnlNumeroEmpregado252.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado252 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lbl_Titulo253.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lbl_Titulo253 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ImgCabecalho253.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents ImgCabecalho253 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Controle lblNomeEmpresa253.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa253 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCronos253.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCronos253 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblTitulo253.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTitulo253 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle grdDados253.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents grdDados253 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle pnlNumeroEmpregado253.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado253 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lbl_Titulo254.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lbl_Titulo254 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ImgCabecalho254.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents ImgCabecalho254 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Controle lblNomeEmpresa254.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa254 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCronos254.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCronos254 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblTitulo254.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTitulo254 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle grdDados254.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents grdDados254 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle pnlNumeroEmpregado254.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado254 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lbl_Titulo255.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lbl_Titulo255 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ImgCabecalho255.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents ImgCabecalho255 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Controle lblNomeEmpresa255.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa255 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCronos255.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCronos255 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblTitulo255.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTitulo255 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle grdDados255.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents grdDados255 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle pnlNumeroEmpregado255.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado255 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lbl_Titulo256.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lbl_Titulo256 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ImgCabecalho256.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents ImgCabecalho256 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Controle lblNomeEmpresa256.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa256 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCronos256.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCronos256 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblTitulo256.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTitulo256 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle grdDados256.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents grdDados256 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle pnlNumeroEmpregado256.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado256 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lbl_Titulo257.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lbl_Titulo257 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ImgCabecalho257.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents ImgCabecalho257 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Controle lblNomeEmpresa257.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa257 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCronos257.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCronos257 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblTitulo257.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTitulo257 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle grdDados257.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents grdDados257 As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controle pnlNumeroEmpregado257.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents pnlNumeroEmpregado257 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controle lbl_Titulo258.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lbl_Titulo258 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle ImgCabecalho258.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents ImgCabecalho258 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Controle lblNomeEmpresa258.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblNomeEmpresa258 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblCronos258.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblCronos258 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controle lblTitulo258.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do arquivo de designer a um arquivo code-behind.
    '''</remarks>
    Protected WithEvents lblTitulo258 As Global.System.Web.UI.WebControls.Label

End Class
