' Builds the header and fills the data grid for each report section numbered 289 to 301 on this
' page, using the same three members for every section. A CabecalhoNNN method sets up that
' section's header. It shows the section's panel, sets a fixed caption and the company name, reads
' the ImprimirLogo setting from configuration row 1 to choose between the name and a logo, takes
' the logo from CabecalhosRodapes record 2, and sets the title from Relatorios.LerTitulo. A
' CarregaGrelhaNNN method passes its SQL and an employee number through ValidarstrSql, runs the
' result and binds it to that section's grid. Each grid's RowDataBound handler hands every row to
' the shared grdDados_RowData routine. InicializarCores reads the grid colour table and stores the
' colours for codes 0 to -7 in the intCor0 to intCor7 fields.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports LordaVex
Imports LordaVex.DAL.OLEDB
Imports System.Drawing.Imaging
Imports System.Web
Imports System.Web.Configuration
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class relatorios_rptPontoEmpPagina
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Sets up the header of section 289. Every CabecalhoNNN below repeats these steps with its own
    ''' section's controls, so a change to the logo rules has to be made in all thirteen of them.
    ''' </summary>
    Protected Sub Cabecalho289()
        ' The panel is made visible before any lookup runs, so it is shown even when the setting
        ' or the image lookup finds nothing.
        pnlNumeroEmpregado289.Visible = True
        lblCronos289.Text = "Cronos®"
        ' The company name is always assigned, even when the next lines hide its label.
        lblNomeEmpresa289.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        ' FastExecScalar's result is concatenated with an empty string, so a null setting becomes
        ' text that Val turns into 0, and CInt rounds any fractional value. The name label is
        ' shown only for settings 0, 2, 3 and 5, and is hidden for 1, 4 and any other value.
        lblNomeEmpresa289.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ' The logo is wanted for every setting except 0 and 3. Traced through both lines: 0 and 3
        ' give the name only, 1 and 4 give the logo only, 2 and 5 give both, and a value such as 6
        ' or -1 gives the logo only because it is in neither list.
        ImgCabecalho289.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        ' The extraction runs only when the logo is wanted. When it fails under setting 1 or 4,
        ' the header ends up with neither the company name nor a logo, because the name label was
        ' already hidden above.
        If ImgCabecalho289.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho289.Visible = False
        End If

        ' The title is set last and does not depend on the logo setting or on whether extraction
        ' succeeded.
        lblTitulo289.Text = Relatorios.LerTitulo()
    End Sub

    ''' <summary>
    ''' Fills section 289's grid. The caller passes the query and the employee number separately,
    ''' and ValidarstrSql combines them before the query runs.
    ''' </summary>
    Protected Sub CarregaGrelha289(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        ' This new table is replaced by the one FastExecReader returns, so it only gives the
        ' variable a starting value.
        Dim rsDados As New DataTable

        ' Reassigning the ByVal parameter leaves the caller's string unchanged.
        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        ' The returned table's columns are the fields the grid binds to, so column names in the
        ' query must match what the grid's markup and grdDados_RowData expect.
        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        grdDados289.DataSource = rsDados
        ' DataBind builds the grid rows now and raises RowDataBound for each one, so
        ' grdDados_RowData does its per-row work inside this call.
        grdDados289.DataBind()

        ' Clearing after binding empties only the DataTable. The grid rows built during DataBind
        ' remain and still render.
        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' Passes every bound row of grid 289, with its sender and event arguments unchanged, to the
    ''' shared grdDados_RowData. This handler and the one for 290 are the only ones attached through
    ''' a Handles clause.
    ''' </summary>
    Protected Sub grdDados289_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDados289.RowDataBound
        grdDados_RowData(sender, e)
    End Sub

    ''' <summary>
    ''' Header for section 290, the same logic as Cabecalho289 applied to the 290 controls.
    ''' </summary>
    Protected Sub Cabecalho290()
        pnlNumeroEmpregado290.Visible = True
        lblCronos290.Text = "Cronos®"
        lblNomeEmpresa290.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        lblNomeEmpresa290.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ' Same value table as section 289: the name shows for 0, 2, 3 and 5, and the logo for
        ' anything except 0 and 3.
        ImgCabecalho290.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        ' Every section reads the same CabecalhosRodapes record and passes the same Imagens folder
        ' and Logo.jpg name. Each header call therefore repeats the extraction for one shared
        ' file.
        If ImgCabecalho290.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho290.Visible = False
        End If

        lblTitulo290.Text = Relatorios.LerTitulo()
    End Sub

    ''' <summary>
    ''' Grid loader for section 290, following the same flow as CarregaGrelha289.
    ''' </summary>
    Protected Sub CarregaGrelha290(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        Dim rsDados As New DataTable

        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        grdDados290.DataSource = rsDados
        ' An empty result still binds and leaves grid 290 with no data rows.
        grdDados290.DataBind()

        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' Attached by its Handles clause, like the 289 handler.
    ''' </summary>
    Protected Sub grdDados290_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDados290.RowDataBound
        grdDados_RowData(sender, e)
    End Sub

    ''' <summary>
    ''' Header for section 291. The configuration query and the image extraction run again here
    ''' rather than reusing section 289's results, so the settings are read once per section call.
    ''' </summary>
    Protected Sub Cabecalho291()
        pnlNumeroEmpregado291.Visible = True
        lblCronos291.Text = "Cronos®"
        lblNomeEmpresa291.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        lblNomeEmpresa291.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ' Two separate Not tests joined with And: the logo stays visible unless the setting is
        ' exactly 0 or exactly 3.
        ImgCabecalho291.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        If ImgCabecalho291.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho291.Visible = False
        End If

        lblTitulo291.Text = Relatorios.LerTitulo()
    End Sub

    ''' <summary>
    ''' Grid loader for section 291. The employee number goes only to ValidarstrSql, never directly
    ''' into the grid.
    ''' </summary>
    Protected Sub CarregaGrelha291(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        Dim rsDados As New DataTable

        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        grdDados291.DataSource = rsDados
        grdDados291.DataBind()

        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' Unlike the handlers for 289 and 290, this handler and those for 292 to 301 have no Handles
    ''' clause. They run only when attached to their grid's RowDataBound event in some other way,
    ''' such as an OnRowDataBound attribute. Adding Handles while such an attribute also exists
    ''' would send each row through grdDados_RowData twice.
    ''' </summary>
    Protected Sub grdDados291_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs)
        grdDados_RowData(sender, e)
    End Sub

    ''' <summary>
    ''' Header for section 292, with the same setting table and extraction as section 289.
    ''' </summary>
    Protected Sub Cabecalho292()
        pnlNumeroEmpregado292.Visible = True
        lblCronos292.Text = "Cronos®"
        lblNomeEmpresa292.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        lblNomeEmpresa292.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ImgCabecalho292.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        If ImgCabecalho292.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho292.Visible = False
        End If

        lblTitulo292.Text = Relatorios.LerTitulo()
    End Sub

    Protected Sub CarregaGrelha292(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        Dim rsDados As New DataTable

        ' The adjusted query for section 292 depends on ValidarstrSql, so the same input query can
        ' return different rows for different employees.
        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        grdDados292.DataSource = rsDados
        grdDados292.DataBind()

        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' No Handles clause; it runs only if attached to grid 292's RowDataBound event, like the 291
    ''' handler.
    ''' </summary>
    Protected Sub grdDados292_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs)
        grdDados_RowData(sender, e)
    End Sub

    ''' <summary>
    ''' Header for section 293; the image is hidden again if the shared Logo.jpg extraction fails.
    ''' </summary>
    Protected Sub Cabecalho293()
        pnlNumeroEmpregado293.Visible = True
        lblCronos293.Text = "Cronos®"
        lblNomeEmpresa293.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        lblNomeEmpresa293.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ImgCabecalho293.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        If ImgCabecalho293.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho293.Visible = False
        End If

        lblTitulo293.Text = Relatorios.LerTitulo()
    End Sub

    ''' <summary>
    ''' Grid loader for section 293, binding whatever table FastExecReader returns.
    ''' </summary>
    Protected Sub CarregaGrelha293(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        Dim rsDados As New DataTable

        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        grdDados293.DataSource = rsDados
        grdDados293.DataBind()

        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' No Handles clause; it is wired the same way as the 291 handler.
    ''' </summary>
    Protected Sub grdDados293_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs)
        grdDados_RowData(sender, e)
    End Sub

    ''' <summary>
    ''' Header for section 294; a null ImprimirLogo value gives setting 0, so only the company name
    ''' shows.
    ''' </summary>
    Protected Sub Cabecalho294()
        pnlNumeroEmpregado294.Visible = True
        lblCronos294.Text = "Cronos®"
        lblNomeEmpresa294.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        lblNomeEmpresa294.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ImgCabecalho294.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        If ImgCabecalho294.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho294.Visible = False
        End If

        lblTitulo294.Text = Relatorios.LerTitulo()
    End Sub

    ''' <summary>
    ''' Grid loader for section 294. The table is cleared after DataBind, so the rendered rows come
    ''' from the grid and not from rsDados.
    ''' </summary>
    Protected Sub CarregaGrelha294(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        Dim rsDados As New DataTable

        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        grdDados294.DataSource = rsDados
        grdDados294.DataBind()

        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' No Handles clause; it depends on external wiring to grid 294's event.
    ''' </summary>
    Protected Sub grdDados294_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs)
        grdDados_RowData(sender, e)
    End Sub

    ''' <summary>
    ''' Header for section 295, identical to section 289 apart from the controls it targets.
    ''' </summary>
    Protected Sub Cabecalho295()
        pnlNumeroEmpregado295.Visible = True
        lblCronos295.Text = "Cronos®"
        lblNomeEmpresa295.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        lblNomeEmpresa295.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ImgCabecalho295.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        If ImgCabecalho295.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho295.Visible = False
        End If

        lblTitulo295.Text = Relatorios.LerTitulo()
    End Sub

    ''' <summary>
    ''' Grid loader for section 295.
    ''' </summary>
    Protected Sub CarregaGrelha295(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        Dim rsDados As New DataTable

        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        grdDados295.DataSource = rsDados
        grdDados295.DataBind()

        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' Relays grid 295's rows to the shared routine; it has no Handles clause.
    ''' </summary>
    Protected Sub grdDados295_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs)
        grdDados_RowData(sender, e)
    End Sub

    ''' <summary>
    ''' Header for section 296; setting 2 or 5 shows both the name and the extracted logo.
    ''' </summary>
    Protected Sub Cabecalho296()
        pnlNumeroEmpregado296.Visible = True
        lblCronos296.Text = "Cronos®"
        lblNomeEmpresa296.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        lblNomeEmpresa296.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ImgCabecalho296.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        If ImgCabecalho296.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho296.Visible = False
        End If

        lblTitulo296.Text = Relatorios.LerTitulo()
    End Sub

    ''' <summary>
    ''' Grid loader for section 296, with the same ValidarstrSql, read, bind and clear order as the
    ''' other sections.
    ''' </summary>
    Protected Sub CarregaGrelha296(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        Dim rsDados As New DataTable

        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        grdDados296.DataSource = rsDados
        grdDados296.DataBind()

        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' No Handles clause; it must be attached to grid 296's event to run.
    ''' </summary>
    Protected Sub grdDados296_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs)
        grdDados_RowData(sender, e)
    End Sub

    ''' <summary>
    ''' Header for section 297; setting 1 or 4 shows the logo alone.
    ''' </summary>
    Protected Sub Cabecalho297()
        pnlNumeroEmpregado297.Visible = True
        lblCronos297.Text = "Cronos®"
        lblNomeEmpresa297.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        lblNomeEmpresa297.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ImgCabecalho297.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        If ImgCabecalho297.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho297.Visible = False
        End If

        lblTitulo297.Text = Relatorios.LerTitulo()
    End Sub

    ''' <summary>
    ''' Grid loader for section 297.
    ''' </summary>
    Protected Sub CarregaGrelha297(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        Dim rsDados As New DataTable

        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        grdDados297.DataSource = rsDados
        grdDados297.DataBind()

        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' Relays grid 297's rows to grdDados_RowData; it has no Handles clause.
    ''' </summary>
    Protected Sub grdDados297_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs)
        grdDados_RowData(sender, e)
    End Sub

    ''' <summary>
    ''' Header for section 298; the title comes from Relatorios.LerTitulo like every other section,
    ''' so all headers carry the same title.
    ''' </summary>
    Protected Sub Cabecalho298()
        pnlNumeroEmpregado298.Visible = True
        lblCronos298.Text = "Cronos®"
        lblNomeEmpresa298.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        lblNomeEmpresa298.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ImgCabecalho298.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        If ImgCabecalho298.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho298.Visible = False
        End If

        lblTitulo298.Text = Relatorios.LerTitulo()
    End Sub

    ''' <summary>
    ''' Grid loader for section 298.
    ''' </summary>
    Protected Sub CarregaGrelha298(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        Dim rsDados As New DataTable

        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        grdDados298.DataSource = rsDados
        grdDados298.DataBind()

        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' No Handles clause; it depends on external wiring.
    ''' </summary>
    Protected Sub grdDados298_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs)
        grdDados_RowData(sender, e)
    End Sub

    ''' <summary>
    ''' Header for section 299, following the same rules as section 289.
    ''' </summary>
    Protected Sub Cabecalho299()
        pnlNumeroEmpregado299.Visible = True
        lblCronos299.Text = "Cronos®"
        lblNomeEmpresa299.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        lblNomeEmpresa299.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ImgCabecalho299.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        If ImgCabecalho299.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho299.Visible = False
        End If

        lblTitulo299.Text = Relatorios.LerTitulo()
    End Sub

    ''' <summary>
    ''' Grid loader for section 299.
    ''' </summary>
    Protected Sub CarregaGrelha299(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        Dim rsDados As New DataTable

        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        grdDados299.DataSource = rsDados
        grdDados299.DataBind()

        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' Relays grid 299's rows; it has no Handles clause.
    ''' </summary>
    Protected Sub grdDados299_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs)
        grdDados_RowData(sender, e)
    End Sub

    ''' <summary>
    ''' Header for section 300, following the same rules as section 289.
    ''' </summary>
    Protected Sub Cabecalho300()
        pnlNumeroEmpregado300.Visible = True
        lblCronos300.Text = "Cronos®"
        lblNomeEmpresa300.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        lblNomeEmpresa300.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ImgCabecalho300.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        If ImgCabecalho300.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho300.Visible = False
        End If

        lblTitulo300.Text = Relatorios.LerTitulo()
    End Sub

    ''' <summary>
    ''' Grid loader for section 300.
    ''' </summary>
    Protected Sub CarregaGrelha300(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        Dim rsDados As New DataTable

        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        grdDados300.DataSource = rsDados
        grdDados300.DataBind()

        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' No Handles clause; it depends on external wiring.
    ''' </summary>
    Protected Sub grdDados300_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs)
        grdDados_RowData(sender, e)
    End Sub

    ''' <summary>
    ''' Header for section 301, the last of the repeated header methods.
    ''' </summary>
    Protected Sub Cabecalho301()
        pnlNumeroEmpregado301.Visible = True
        lblCronos301.Text = "Cronos®"
        lblNomeEmpresa301.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        lblNomeEmpresa301.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ImgCabecalho301.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        If ImgCabecalho301.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho301.Visible = False
        End If

        lblTitulo301.Text = Relatorios.LerTitulo()
    End Sub

    ''' <summary>
    ''' Grid loader for section 301, the last of the repeated grid loaders.
    ''' </summary>
    Protected Sub CarregaGrelha301(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        Dim rsDados As New DataTable

        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        grdDados301.DataSource = rsDados
        grdDados301.DataBind()

        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' Relays grid 301's rows; it has no Handles clause.
    ''' </summary>
    Protected Sub grdDados301_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs)
        grdDados_RowData(sender, e)
    End Sub

    ''' <summary>
    ''' Reads every grid colour whose code is zero or below and copies the colours for codes 0 down
    ''' to -7 into intCor0 to intCor7. It returns True on every path, whatever the table holds.
    ''' </summary>
    Public Function InicializarCores() As Boolean
        Dim rsCores As New DataTable
        Dim i As Integer
        ' Only codes at or below zero are fetched. Codes below -7 are returned but match no
        ' branch, so they are ignored.
        Dim strSql As String = "Select Codigo, Cor From CoresGrelha " & _
                "Where Codigo <= 0"

        rsCores = LigacaoFastOLEDB.FastExecReader(strSql)

        ' The loop counts from 1 and indexes with i - 1, covering rows 0 to Count - 1. With no
        ' rows it does not run, and the colour fields keep whatever values they already had.
        For i = 1 To rsCores.Rows.Count
            ' Column 0 holds the code and column 1 the colour; a row with code -3 and colour 255
            ' sets intCor3 to 255. If two rows share a code, the later row wins, and because the
            ' query has no ORDER BY, the order is whatever the database returns.
            If rsCores.Rows(i - 1)(0) = 0 Then
                ' CLng converts the stored colour to a Long before it is kept in the field.
                Me.intCor0 = CLng(rsCores.Rows(i - 1)(1))
            ElseIf rsCores.Rows(i - 1)(0) = -1 Then
                Me.intCor1 = CLng(rsCores.Rows(i - 1)(1))
            ElseIf rsCores.Rows(i - 1)(0) = -2 Then
                Me.intCor2 = CLng(rsCores.Rows(i - 1)(1))
            ElseIf rsCores.Rows(i - 1)(0) = -3 Then
                Me.intCor3 = CLng(rsCores.Rows(i - 1)(1))
            ElseIf rsCores.Rows(i - 1)(0) = -4 Then
                Me.intCor4 = CLng(rsCores.Rows(i - 1)(1))
            ElseIf rsCores.Rows(i - 1)(0) = -5 Then
                Me.intCor5 = CLng(rsCores.Rows(i - 1)(1))
            ElseIf rsCores.Rows(i - 1)(0) = -6 Then
                Me.intCor6 = CLng(rsCores.Rows(i - 1)(1))
            ElseIf rsCores.Rows(i - 1)(0) = -7 Then
                Me.intCor7 = CLng(rsCores.Rows(i - 1)(1))
            End If
        Next

        ' The result is constant, so callers cannot use it to detect whether any colours were
        ' loaded.
        Return True
    End Function

End Class
