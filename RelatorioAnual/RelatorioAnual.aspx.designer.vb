Partial Public Class RelatorioAnual
    Inherits System.Web.UI.Page

    '''<summary>
    '''cboCampo2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboCampo2 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnPesquisarCampo2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPesquisarCampo2 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnOcultarPesquisarCampo2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnOcultarPesquisarCampo2 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''txtFiltroData2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFiltroData2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''LabelValor3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LabelValor3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFiltroValor3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFiltroValor3 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''cboCampo3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboCampo3 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnPesquisarCampo3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPesquisarCampo3 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnOcultarPesquisarCampo3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnOcultarPesquisarCampo3 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''txtFiltroData3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFiltroData3 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Pesquisar3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Pesquisar3 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''LabelValor4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LabelValor4 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFiltroValor4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFiltroValor4 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''cboCampo4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboCampo4 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnPesquisarCampo4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPesquisarCampo4 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnOcultarPesquisarCampo4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnOcultarPesquisarCampo4 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''txtFiltroData4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFiltroData4 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Pesquisar4 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Pesquisar4 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''LabelValor5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LabelValor5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFiltroValor5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFiltroValor5 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''cboCampo5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboCampo5 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnPesquisarCampo5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPesquisarCampo5 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnOcultarPesquisarCampo5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnOcultarPesquisarCampo5 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''txtFiltroData5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFiltroData5 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Pesquisar5 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Pesquisar5 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''LabelValor6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LabelValor6 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFiltroValor6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFiltroValor6 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''cboCampo6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboCampo6 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnPesquisarCampo6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnPesquisarCampo6 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnOcultarPesquisarCampo6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnOcultarPesquisarCampo6 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''txtFiltroData6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFiltroData6 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Pesquisar6 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Pesquisar6 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''lnkInserir control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lnkInserir As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnImportarPrevisao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnImportarPrevisao As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnMovimentos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnMovimentos As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnTabelasAuxiliares control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnTabelasAuxiliares As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnImprimir control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnImprimir As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''lblMsg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMsg As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblFiltroContador control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblFiltroContador As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAccao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAccao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDataInicioAno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDataInicioAno As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblDataFimAno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblDataFimAno As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAno As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTipo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTipo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblTipoMovimento control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblTipoMovimento As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblOrigemDados control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblOrigemDados As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblPagamentosAnual2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblPagamentosAnual2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TituloEditarDados control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TituloEditarDados As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''RotuloData control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloData As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtData control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtData As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''RotuloCodigoMaterialDescricao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloCodigoMaterialDescricao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cboCodigoMaterialDescricao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboCodigoMaterialDescricao As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnCodigoMaterialDescricao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnCodigoMaterialDescricao As Global.System.Web.UI.WebControls.ImageButton

End Class
