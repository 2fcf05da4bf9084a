' Holds the server-side state of an annual report page, which inherits System.Web.UI.Page and asks
' for session state. It declares the controls its events are wired to: a filter dropdown and
' label, value and date text boxes, a field dropdown with show and hide image buttons, two
' GridViews and a panel. It also declares fields for colours, holidays, filter values and helper
' objects, plus fixed column positions. The only method is an empty constructor.
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Imports System.Drawing.Imaging



Imports System.Data.SqlClient


Partial Public Class RelatorioAnual
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events; ASP.NET assigns each field
    ''' from the markup control with the same ID, so renaming one side breaks the binding.
    ''' </summary>
    Protected WithEvents RotuloFiltro As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtFiltro As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents LabelValor1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtFiltroValor1 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents cboCampo1 As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents btnPesquisarCampo1 As Global.System.Web.UI.WebControls.ImageButton
    Protected WithEvents btnOcultarPesquisarCampo1 As Global.System.Web.UI.WebControls.ImageButton
    Protected WithEvents txtFiltroData1 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents LabelValor2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtFiltroValor2 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents grdDadosPrevisao As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents grdDadosPagamentos As Global.System.Web.UI.WebControls.GridView
    Protected WithEvents pnlDados As Global.System.Web.UI.WebControls.Panel

    Public intCor0 As Long
    Public intCor1 As Long
    Public intCor2 As Long
    Public intCor3 As Long
    Public intCor4 As Long
    Public intCor5 As Long
    Public intCor6 As Long
    Public intCor7 As Long

    ''' <summary>
    ''' VB array bounds are upper limits, so the two holiday arrays below each have 51 rows (0 to
    ''' 50) and 2 columns (0 to 1), giving 102 slots; Feriados has no As clause, so its elements are
    ''' Object.
    ''' </summary>
    Public Const MAX_FERIADOS As Integer = 50

    Public Feriados(MAX_FERIADOS, 1)
    Public FeriadosDescricao(MAX_FERIADOS, 1) As String
    ''' <summary>
    ''' Starts at 0, as Integer fields default to zero, until assigned.
    ''' </summary>
    Public intTotFeriados As Integer

    ''' <summary>
    ''' Upper bound 6 gives seven strings, indices 0 through 6.
    ''' </summary>
    Public FiltroValores(6) As String
    Public strSqlFiltro As String
    Public dtDataIniFiltro As Date
    Public dtDataFimFiltro As Date
    Public strFiltroData As String

    Public intEsta_Opcao As Integer = 120

    Public Const OBJ_ATA As Integer = 4
    Public Const OBJ_CONVOCATORIA As Integer = 5
    Public Const OBJ_RELATORIO As Integer = 6

    ''' <summary>
    ''' ASP.NET creates a new page object for each request, so these helpers and every non-constant
    ''' field here start fresh each time; values needed across postbacks must live elsewhere, such
    ''' as session.
    ''' </summary>
    Public Exportacao As New LordaVex.FuncoesWeb.StringWriter
    Dim login As New LordaVex.Classes.login
    Dim permissoes As New LordaVex.Classes.Permissoes
    Dim permissoesTabelasAuxiliares As New LordaVex.Classes.Permissoes

    Dim maxPontosDia As Integer

    Public strMoedaSimbolo As String = ""

    'Numero de colunas Relatorio
    Public Const indexRelatorioDespesa As Integer = 3
    Public Const indexRelatorioReceita As Integer = 4
    Public Const indexRelatorioTipo As Integer = 5
    Public Const indexRelatorioTipoMovimento As Integer = 6
    Public Const indexRelatorioCodigoMaterial As Integer = 7
    Public Const indexRelatorioData As Integer = 8

    ''' <summary>
    ''' The grd constants give a second position for the same named column, and it can differ:
    ''' CodigoMaterial is 7 above but 6 here, while Data is 8 in both, so mixing the two sets reads
    ''' the wrong column.
    ''' </summary>
    Public Const indexRelatoriogrdCodigoMaterial As Integer = 6
    Public Const indexRelatoriogrdData As Integer = 8

    'Colunas Conta Prazo
    Public Const indexContaPrazoReceita As Integer = 2
    Public Const indexContaPrazoData As Integer = 3
    Public Const indexContaPrazoCodigoMaterial As Integer = 4

    ''' <summary>
    ''' Here both grd positions are one less than their counterparts above: Data 3 becomes 2 and
    ''' CodigoMaterial 4 becomes 3.
    ''' </summary>
    Public Const indexContaPrazogrdData As Integer = 2
    Public Const indexContaPrazogrdCodigoMaterial As Integer = 3

    'Colunas informacao Previsao
    Public Const indexPrevisaoDespesa As Integer = 3
    Public Const indexPrevisaoReceita As Integer = 4
    Public Const indexPrevisaoTipo As Integer = 5
    Public Const indexPrevisaoCodigoMaterial As Integer = 6
    Public Const indexPrevisaoData As Integer = 7
    Public Const indexPrevisaoMovimento As Integer = 8

    ''' <summary>
    ''' Each grd position is one less than its counterpart above: Tipo 5 becomes 4, CodigoMaterial 6
    ''' becomes 5, Data 7 becomes 6.
    ''' </summary>
    Public Const indexPrevisaogrdTipo As Integer = 4
    Public Const indexPrevisaogrdCodigoMaterial As Integer = 5
    Public Const indexPrevisaogrdData As Integer = 6

    Public Const indexPagamentosTipo As Integer = 0
    Public Const indexPagamentosAnual As Integer = 2
    Public Const indexPagamentosPrestacao As Integer = 3
    Public Const indexPagamentosCodigoMaterial As Integer = 4
    Public Const indexPagamentosData As Integer = 5

    Public Const indexPagamentosgrdCodigoMaterial As Integer = 3
    Public Const indexPagamentosgrdData As Integer = 4

    'campos data
    Public Const indexCpoData As Integer = 0
    Public Const indexCpoMovimento As Integer = 4
    Public Const indexCpoCodigoMaterial As Integer = 6
    Public Const indexCpoTipo As Integer = 9

    Public Const indexEditData As Integer = 1
    Public Const indexEditDescricao As Integer = 2
    Public Const indexEditDespesa As Integer = 3
    Public Const indexEditReceita As Integer = 4
    Public Const indexEditSaldo As Integer = 5
    Public Const indexEditMovimento As Integer = 6
    Public Const indexEditContador As Integer = 7
    Public Const indexEditCodigoMaterial As Integer = 8
    Public Const indexEditTipo As Integer = 11
    Public Const indexEditIdObjecto As Integer = 12
    Public Const indexEditNumeroEmpregado As Integer = 13

    ''' <summary>
    ''' The Cpo set is a separate numbering from the Edit set above: Data is 1 there but 0 here, and
    ''' CodigoMaterial is 8 there but 7 here.
    ''' </summary>
    Public Const indexEditCpoData As Integer = 0
    Public Const indexEditCpoMovimento As Integer = 5
    Public Const indexEditCpoContador As Integer = 6
    Public Const indexEditCpoCodigoMaterial As Integer = 7
    Public Const indexEditCpoTipo As Integer = 9
    Public Const indexEditCpoArmazem As Integer = 19

    Public Const indexEditgrdCodigoMaterial As Integer = 7
    Public Const indexEditgrdData As Integer = 0

    Public Const IndexFiltrosFiltro As Integer = 3
    Public Const IndexFiltrosCamposFiltro As Integer = 6
    Public Const IndexFiltrosCamposCampo As Integer = 8
    Public Const IndexFiltrosCamposContador As Integer = 9

    ''' <summary>
    ''' Each grd filter position is four more than the matching one above: Filtro 6 becomes 10,
    ''' Campo 8 becomes 12, Contador 9 becomes 13.
    ''' </summary>
    Public Const IndexFiltrosCamposgrdFiltro As Integer = 10
    Public Const IndexFiltrosCamposgrdCampo As Integer = 12
    Public Const IndexFiltrosCamposgrdContador As Integer = 13

    ''' <summary>
    ''' Starts False, the Boolean default.
    ''' </summary>
    Dim blnTeclaEnter As Boolean

    ''' <summary>
    ''' The parameterless constructor is the one ASP.NET calls when it creates the page for a
    ''' request.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
