Partial Public Class Refeicoes

    '''<summary>
    '''TituloRefeicoes control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TituloRefeicoes As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFiltro control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFiltro As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''LabelValor1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LabelValor1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFiltroValor1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFiltroValor1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''LabelValor2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents LabelValor2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFiltroValor2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtFiltroValor2 As Global.System.Web.UI.WebControls.TextBox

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
    '''Pesquisar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Pesquisar As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnMarcacaoRefeicoes control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnMarcacaoRefeicoes As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnEfectuarRefeicoes control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnEfectuarRefeicoes As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnTabelasAuxiliares control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnTabelasAuxiliares As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnOpenOffice control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnOpenOffice As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnExcel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnExcel As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnWord control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnWord As Global.System.Web.UI.WebControls.ImageButton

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
    '''lblAccao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAccao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblIndex control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblIndex As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblMarcacoes control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblMarcacoes As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''RotuloRefeicoes control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloRefeicoes As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''btnDiaMenosDia1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnDiaMenosDia1 As Global.System.Web.UI.WebControls.ImageButton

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
    '''btnDiaMaisDia1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnDiaMaisDia1 As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''RotuloUtenteRefeicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloUtenteRefeicao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cboUtenteRefeicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboUtenteRefeicao As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnIndex control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnIndex As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''RotuloRefeicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloRefeicao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cboRefeicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboRefeicao As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''RotuloProximaRefeicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloProximaRefeicao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cboProximaRefeicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboProximaRefeicao As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnRefeicaoHoje control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnRefeicaoHoje As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnProximaRefeicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnProximaRefeicao As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnConfirmarRefeicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnConfirmarRefeicao As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''lnkCancelar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lnkCancelar As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''RotuloTipoRefeicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloTipoRefeicao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cboTipoRefeicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboTipoRefeicao As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''RotuloDataProximaRefeicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloDataProximaRefeicao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtDataProximaRefeicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDataProximaRefeicao As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''grdDadosRefeicoesUtente control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDadosRefeicoesUtente As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlEditRefeicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlEditRefeicao As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''RotuloTabela control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloTabela As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cboTabela control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboTabela As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''RotuloTabelaAuxiliarCodigo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloTabelaAuxiliarCodigo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtTabelaAuxiliarCodigo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTabelaAuxiliarCodigo As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''RotuloTabelaAuxiliarDescricao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloTabelaAuxiliarDescricao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtTabelaAuxiliarDescricao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTabelaAuxiliarDescricao As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''RotuloTabelaAuxiliarAbreviatura control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloTabelaAuxiliarAbreviatura As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtTabelaAuxiliarAbreviatura control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTabelaAuxiliarAbreviatura As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''RotuloTabelaAuxiliarHoraInicio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloTabelaAuxiliarHoraInicio As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtTabelaAuxiliarHoraInicio control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTabelaAuxiliarHoraInicio As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''RotuloTabelaAuxiliarHoraFim control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloTabelaAuxiliarHoraFim As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtTabelaAuxiliarHoraFim control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtTabelaAuxiliarHoraFim As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''lnkTabelaAuxiliarGravar control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lnkTabelaAuxiliarGravar As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''btnTabelaAuxiliarNovoFiltro control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnTabelaAuxiliarNovoFiltro As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnTabelaAuxiliarAlterarFiltro control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnTabelaAuxiliarAlterarFiltro As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''lnkTabelaAuxiliarSair control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lnkTabelaAuxiliarSair As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''RotuloOrdenacao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloOrdenacao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cboCampo1Ordenacao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboCampo1Ordenacao As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''grdDadosTabelasAuxiliares control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDadosTabelasAuxiliares As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''grdDadosOpcoesFiltros control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDadosOpcoesFiltros As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''RotuloContador control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloContador As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtContador control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtContador As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtParenteses1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtParenteses1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''RotulocboCamposOpcoesFiltros control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotulocboCamposOpcoesFiltros As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cboCamposOpcoesFiltros control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboCamposOpcoesFiltros As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''RotuloOperador control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloOperador As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cboOperadores control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboOperadores As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''RotuloValor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloValor As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtValor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtValor As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''txtParenteses2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtParenteses2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''RotuloCondicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloCondicao As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cboCondicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboCondicao As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnNovoCampo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnNovoCampo As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''btnAlterarCampo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnAlterarCampo As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''grdDadosOpcoesFiltrosCampos control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDadosOpcoesFiltrosCampos As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''pnlTabelasAuxiliares control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlTabelasAuxiliares As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''grdDados control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents grdDados As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''RotuloGrelha control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloGrelha As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cboGrelha control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboGrelha As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''RotuloLinhasPagina control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RotuloLinhasPagina As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtLinhasPagina control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtLinhasPagina As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cboPaginacaoPosicao control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboPaginacaoPosicao As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''Label3 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''cboPaginacaoTipo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboPaginacaoTipo As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnGravarOpoes control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnGravarOpoes As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''pnlOpcoesRodape control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pnlOpcoesRodape As Global.System.Web.UI.WebControls.Panel

End Class
