Option Strict On
Option Explicit On


Partial Public Class RelatorioAnual
    Inherits System.Web.UI.Page

    '''<summary>
    '''Controlo txtCodigoMaterialDescricao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents txtCodigoMaterialDescricao As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controlo btnNovoCodigoMaterialDescricaoGravar.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents btnNovoCodigoMaterialDescricaoGravar As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controlo RotuloCondomino.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloCondomino As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo cboNumeroEmpregado.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents cboNumeroEmpregado As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Controlo RotuloDespesa.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloDespesa As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo txtDespesa.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents txtDespesa As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controlo RotuloReceita.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloReceita As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo txtReceita.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents txtReceita As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controlo RotuloPagamentosAnual.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloPagamentosAnual As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo txtPagamentosAnual.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents txtPagamentosAnual As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controlo RotuloPagamentosAnualTotal.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloPagamentosAnualTotal As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo txtPagamentosAnualTotal.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents txtPagamentosAnualTotal As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controlo RotuloInserir.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloInserir As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo btnNovoRegisto.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents btnNovoRegisto As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controlo RotuloAlterar.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloAlterar As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo btnAlterarRegisto.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents btnAlterarRegisto As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controlo lnkCancelar.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents lnkCancelar As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Controlo grdDadosEdit.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents grdDadosEdit As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controlo pnlEdit.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents pnlEdit As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controlo RotuloTabela.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloTabela As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo cboTabela.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents cboTabela As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Controlo RotuloCodigoTabelaAuxiliar.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloCodigoTabelaAuxiliar As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo txtTabelaAuxiliarCodigo.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents txtTabelaAuxiliarCodigo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controlo RotuloNumero.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloNumero As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo txtNumero.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents txtNumero As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controlo RotuloDescricao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloDescricao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo txtDescricaoTabelaAuxiliar.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents txtDescricaoTabelaAuxiliar As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controlo lnkTabelaAuxiliarGravar.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents lnkTabelaAuxiliarGravar As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Controlo btnTabelaAuxiliarNovoFiltro.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents btnTabelaAuxiliarNovoFiltro As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controlo btnTabelaAuxiliarAlterarFiltro.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents btnTabelaAuxiliarAlterarFiltro As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controlo lnkTabelaAuxiliarSair.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents lnkTabelaAuxiliarSair As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''Controlo RotuloOrdenacao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloOrdenacao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo cboCampo1Ordenacao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents cboCampo1Ordenacao As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Controlo grdDadosTabelasAuxiliares.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents grdDadosTabelasAuxiliares As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controlo grdDadosOpcoesFiltros.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents grdDadosOpcoesFiltros As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controlo RotuloContador.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloContador As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo txtContador.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents txtContador As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controlo txtParenteses1.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents txtParenteses1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controlo RotulocboCamposOpcoesFiltros.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotulocboCamposOpcoesFiltros As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo cboCamposOpcoesFiltros.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents cboCamposOpcoesFiltros As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Controlo RotuloOperador.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloOperador As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo cboOperadores.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents cboOperadores As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Controlo RotuloValorOpcoesFiltros.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloValorOpcoesFiltros As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo txtValorOpcoesFiltros.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents txtValorOpcoesFiltros As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controlo txtParenteses2.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents txtParenteses2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Controlo RotuloCondicao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents RotuloCondicao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo cboCondicao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents cboCondicao As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Controlo btnNovoCampo.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents btnNovoCampo As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controlo btnAlterarCampo.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents btnAlterarCampo As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''Controlo grdDadosOpcoesFiltrosCampos.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents grdDadosOpcoesFiltrosCampos As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controlo pnlTabelasAuxiliares.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents pnlTabelasAuxiliares As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Controlo lblTituloRelatorio.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents lblTituloRelatorio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo lblAnoRelatorio.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents lblAnoRelatorio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo lblTituloPrevisao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents lblTituloPrevisao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo lblAnoPrevisao.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents lblAnoPrevisao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Controlo grdDadosRelatorio.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents grdDadosRelatorio As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''Controlo grdDadosContaPrazo.
    '''</summary>
    '''<remarks>
    '''Campo gerado automaticamente.
    '''Para modificar, mova a declaração de campo do ficheiro de projecto de design para o ficheiro code-behind.
    '''</remarks>
    Protected WithEvents grdDadosContaPrazo As Global.System.Web.UI.WebControls.GridView
End Class
