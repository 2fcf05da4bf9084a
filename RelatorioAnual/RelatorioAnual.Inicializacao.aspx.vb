' Prepares the annual report page on every load. It resolves the user's login, checks two
' permission sets, reads the default currency symbol and the logo-print setting. On the first
' request, and only with execute rights, it loads the filters, works out rows per page, fills the
' grid and sets the buttons.
Imports LordaVex.DAL
Imports LordaVex.DAL.OLEDB
Imports LordaVex.DAL.SQL
Imports LordaVex.Classes
Imports LordaVex

Partial Public Class RelatorioAnual
    Inherits System.Web.UI.Page

    '''<summary>
    '''Propriedade profile secundária.
    '''</summary>
    '''<remarks>
    '''Propriedade gerada automaticamente.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''Propriedade ApplicationInstance secundária.
    '''</summary>
    '''<remarks>
    '''Propriedade gerada automaticamente.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.System.Web.HttpApplication
        Get
            Return Context.ApplicationInstance
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The login must be resolved before it is handed to either permission object; code 95
        ' governs the page itself.
        login.getLogin("") : permissoes.Login = login 'check login info
        permissoes.VerificaPermissao(95, "") 'queries & rights

        permissoesTabelasAuxiliares.Login = login 'check login info
        permissoesTabelasAuxiliares.VerificaPermissao(63, "")

        ' Appending "" turns a null result into an empty string; a found symbol gets a leading
        ' space so it can follow amounts directly.
        strMoedaSimbolo = LigacaoFastOLEDB.FastExecScalar("Select Moedas.Simbolo From Moedas Where MoedaDefault=-1") & ""
        If strMoedaSimbolo <> "" Then
            strMoedaSimbolo = " " + strMoedaSimbolo
        End If

        Dim dblImprimirLogo As Double
        ' Val gives 0 for an empty result, so a missing setting leaves the print button unchanged.
        dblImprimirLogo = Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & "")
        If dblImprimirLogo >= 3 Then
            Me.btnImprimir.OnClientClick = "target='_blank'"
        End If

        If Not IsPostBack Then

            If permissoes.Executar Then

                Dim intFiltro As Integer = 0
                CarregaCombosFiltros(intFiltro)
                Dim intLinhasPorPagina As Integer = FuncoesWeb.LerCampoTabela("OpcoesFiltrosLinhasValores", "LinhasPagina", "OpcoesFiltrosLinhasValores.Filtro = " & CStr(intFiltro) & " And OpcoesFiltrosLinhasValores.NumeroEmpregado=" & System.Web.HttpContext.Current.Session("NumeroEmpregado"), "0")

                ' Zero means no saved value for this employee and filter, so menu option 403 is
                ' used, defaulting to 20.
                If intLinhasPorPagina = 0 Then
                    intLinhasPorPagina = FuncoesWeb.LerCampoTabela("FixaOpcoesMenus", "LinhasPagina", "OpcaoMenu=403", "20")
                End If

                CarregaGrelha()
                OcultarActivarBotoes(False)
            End If

        End If

    End Sub
End Class
