Imports System.Reflection
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports LordaVex
Imports LordaVex.DAL.OLEDB

Partial Public Class relatorios_rptPontoEmpPagina
    Inherits System.Web.UI.Page

    ' Clock code of Objectos.TipoObjecto, as on the punches page.
    Public Const OBJ_RELOGIOS As Integer = 57

    ''' <summary>
    ''' Created with each page instance. Page_Load calls getLogin on it with an empty string as its
    ''' very first step, before the listing SQL is read or any query is built. An exception there
    ''' ends the request before anything is printed.
    ''' </summary>
    Dim login As New LordaVex.Classes.login

    ' Read by grdDados_RowData and Imprimir; set in Page_Load.
    Public blnOcultarExtrasFaltasWeb, blnOcultarAcumuladoDiarioBH, blnOcultarAcumuladoBH As Boolean
    ''' <summary>
    ''' More display switches of the same kind. Page_Load assigns none of the ones on this line, so
    ''' they start as False, the Boolean default.
    ''' </summary>
    Public blnOcultarCentroCusto, blnOcultarOficina, blnOcultarHorario, blnOcultarLocalizacao, blnOcultarLocalizacaoDescricao As Boolean
    ''' <summary>
    ''' Of this line, Page_Load sets only blnOcultarFalhaPicagem, and always to True. The others
    ''' start as False.
    ''' </summary>
    Public blnOcultarFalhaPicagem, blnOcultarNotas, blnOcultarSaldo, blnOcultarRepeticoes, blnOcultarKmViaturaPropria As Boolean
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so concatenation and string functions applied
    ''' to it work before anything assigns it. Page_Load leaves it unchanged.
    ''' </summary>
    Public strCodigosFaltaCompensacao As String = ""
    ''' <summary>
    ''' Also initialised to an empty string, like strCodigosFaltaCompensacao. Page_Load does not
    ''' assign it.
    ''' </summary>
    Public strHoraVazia As String = ""
    ''' <summary>
    ''' Declared without an initialiser, so each of these is Nothing until assigned, and Page_Load
    ''' assigns none of them. Concatenating Nothing with &amp; yields an empty string, but calling a
    ''' String method on Nothing throws NullReferenceException.
    ''' </summary>
    Public strSaldoBH, strNome, strCentroCusto, strOficina, strNomeHorario As String
    ''' <summary>
    ''' A separate declaration from strSaldoBH. It is also Nothing until assigned and is not touched
    ''' by Page_Load.
    ''' </summary>
    Public SaldoAcumBH As String
    ' Columns counted from the end of the row.
    Public IndexSaldoAcumuladoBH, IndexNotas, IndexPenalizacaoBH As Integer
    ''' <summary>
    ''' Page_Load sets intColunasExtra to the number of columns that follow Tipo in the listing.
    ''' UltimaColunaExtras and UltimaColunaFaltas are not set there and start at 0.
    ''' </summary>
    Public intColunasExtra, UltimaColunaExtras, UltimaColunaFaltas As Integer
    ''' <summary>
    ''' A Long that starts at 0. Page_Load does not set it, and CarregaGrelha takes the employee
    ''' number as a parameter rather than reading this field.
    ''' </summary>
    Public lngNumeroPessoal As Long
    ''' <summary>
    ''' Page_Load sets dtDataInicioProcessamento to the earliest Data2 of the listing when that
    ''' value is a date. Otherwise it keeps the Date default, midnight on 1 January of year 1.
    ''' Page_Load does not set dtData.
    ''' </summary>
    Public dtData, dtDataInicioProcessamento As Date
    ''' <summary>
    ''' Eight Long values with no initialiser, so all start at 0. Page_Load calls InicializarCores
    ''' right before Imprimir, so any values that call gives them are in place before printing
    ''' begins.
    ''' </summary>
    Public intCor0, intCor1, intCor2, intCor3, intCor4, intCor5, intCor6, intCor7 As Long

    ''' <summary>
    ''' Builds the 301 blocks, each a panel holding the header and the grid of one employee. A
    ''' control the page declares is assigned to its member; grids 248 to 290 are handled through
    ''' their members' Handles, the others get grdDados_RowData here.
    ''' </summary>
    Private Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        ' Declared outside the loop. The loop runs it from 1 to 301, and each pass produces one
        ' complete block whose control IDs all end in n.
        Dim n As Integer
        ' Runs on every request, postbacks included, because controls added in code are not kept
        ' between requests. They must exist again before FindControl looks for them. Building them
        ' in Init gives each block the same IDs every time; for n = 7 these are
        ' pnlNumeroEmpregado7, ImgCabecalho7, lblNomeEmpresa7, lblCronos7, lbl_Titulo7, lblTitulo7
        ' and grdDados7.
        For n = 1 To 301
            ' Fresh instances are created on every pass, so no two blocks share a control object.
            ' Each panel owns its own image, labels and grid.
            Dim pnl As New Panel, img As New Image, grd As New GridView
            ' Four labels in a fixed order. Indexes 0 to 3 match the IDs assigned below and the
            ' order in which the labels appear on the header line.
            Dim lbls() As Label = {New Label, New Label, New Label, New Label}
            pnl.ID = "pnlNumeroEmpregado" & n
            ' Every block starts hidden, and only Cabecalho sets a panel visible. A control with
            ' Visible=False renders nothing, so a block that never gets a header adds no output at
            ' all, not even its page break.
            pnl.Visible = False
            ' Each visible block ends with a CSS page break. When the page is printed, every
            ' employee therefore starts on a new sheet.
            pnl.Style("page-break-after") = "always"
            img.ID = "ImgCabecalho" & n
            ' All 301 images point at the same application-relative file, which is the file
            ' Cabecalho extracts the logo into. What appears is whatever that file holds when the
            ' browser requests it.
            img.ImageUrl = "~/Imagens/Logo.jpg"
            ' The label IDs use the panel's numbering, so lblNomeEmpresa12, lblCronos12,
            ' lbl_Titulo12 and lblTitulo12 belong to block 12. lbl_Titulo and lblTitulo differ
            ' only by the underscore. Cabecalho fills lblTitulo and never looks up lbl_Titulo.
            lbls(0).ID = "lblNomeEmpresa" & n
            lbls(1).ID = "lblCronos" & n
            lbls(2).ID = "lbl_Titulo" & n
            lbls(3).ID = "lblTitulo" & n
            ' Cabecalho and CarregaGrelha find this grid again by the same text: "grdDados" joined
            ' to n.
            grd.ID = "grdDados" & n
            ' The test is true outside the range 248 to 290. So n = 247 and n = 291 get the
            ' handler here, while n = 248 and n = 290 do not, which leaves 43 grids to their
            ' Handles clauses. Keep this range in step with those clauses. A grid wired both ways
            ' would run grdDados_RowData twice for each row, and a grid wired neither way would
            ' not run it at all.
            If n < 248 Or n > 290 Then AddHandler grd.RowDataBound, AddressOf grdDados_RowData
            ' The image is added first, so it is the leftmost item of the header line.
            pnl.Controls.Add(img)
            For Each c As Control In lbls
                ' Each label is followed by a one-space literal so adjacent texts stay apart. The
                ' space is there even when Cabecalho later hides a label.
                pnl.Controls.Add(c)
                pnl.Controls.Add(New LiteralControl(" "))
            Next
            ' A line break ends the header line, which places the grid below the logo and labels.
            pnl.Controls.Add(New LiteralControl("<br />"))
            ' The grid is the panel's last child, so hiding the panel hides the grid as well.
            pnl.Controls.Add(grd)
            ' Panels go straight into the page's server form, so Form must exist in the markup
            ' when Init runs. Neither the form nor a Panel starts a new naming scope, so
            ' Page.FindControl can reach every ID built here by its plain name.
            Form.Controls.Add(pnl)
            ' Each of the seven controls of the block is offered to the page class under its ID.
            ' This links the dynamic control to a member of the same name, where the class
            ' declares one.
            For Each c As Control In New Control() {pnl, img, lbls(0), lbls(1), lbls(2), lbls(3), grd}
                ' The lookup matches the exact, case-sensitive name among public and non-public
                ' instance properties. A WithEvents variable in Visual Basic is compiled as a
                ' property, so a control the page declares WithEvents is found here. Setting that
                ' property is also what attaches the events listed in its Handles clauses.
                Dim p As PropertyInfo = GetType(relatorios_rptPontoEmpPagina).GetProperty(c.ID, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                ' When the class declares no property with that ID, nothing is set and no error is
                ' raised. The control is then reachable only through FindControl.
                If Not p Is Nothing Then p.SetValue(Me, c, Nothing)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Runs after Page_Init has built all 301 hidden blocks. It checks the query string and the
    ''' listing SQL, turns the SQL into a derived table, and reads the column layout from an empty
    ''' query. From that layout it derives the column offsets and fixed switches the row handler
    ''' uses, then sets the bank-of-hours start date, and only then prepares colours and prints. An
    ''' early exit leaves every panel hidden, so the page renders no blocks.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This is the first step of the load; every later step runs only if this call returns
        ' normally.
        login.getLogin("")
        ' The returned text is tested and cut below before any query uses it.
        Dim SQL As String = Relatorios.LerSQL()
        ' Without the listing's SQL (sorted, so with "Order By") there is nothing to print.
        If Request.QueryString("Filtro") Is Nothing Or InStr(SQL, "Order By", CompareMethod.Binary) = 0 Then Exit Sub
        ' InStr is 1-based and returns 0 when the text is absent or the SQL is Nothing, which the
        ' test above treats as nothing to print. CompareMethod.Binary makes the match
        ' case-sensitive, so "ORDER BY" is not recognised. For "Select A From T Order By A", InStr
        ' gives 17 and Mid keeps the first 16 characters, producing "(Select A From T ) As PP".
        ' The cut is made at the first occurrence, so the listing's Order By must be its only one.
        SQL = "(" & Mid(SQL, 1, InStr(SQL, "Order By", CompareMethod.Binary) - 1) & ") As PP"

        ' The grid has one cell per column of the listing, and the handler reads some of them
        ' counted from the end. The listing has no bank-of-hours or penalisation column: theirs
        ' point at CentroCusto2, one of the last 7, which are hidden, and stay hidden.
        Dim dtColunas As DataTable = LigacaoFastOLEDB.FastExecReader("Select * From " & SQL & " Where 1=0")
        ' This is an offset counted back from the end of the row. With 20 columns and Obs at index
        ' 15 it is 5, and Count minus 5 lands back on index 15. With no Obs column, IndexOf gives
        ' -1 and the value becomes Count plus 1.
        IndexNotas = dtColunas.Columns.Count - dtColunas.Columns.IndexOf("Obs")
        ' This counts the columns after Tipo. With 20 columns and Tipo at index 12 it is 20 - 1 -
        ' 12 = 7, covering indexes 13 to 19. With no Tipo column it becomes Count.
        intColunasExtra = dtColunas.Columns.Count - 1 - dtColunas.Columns.IndexOf("Tipo")
        ' Uses the same count-from-the-end scheme as IndexNotas. With 20 columns, 7 lands on index
        ' 13, the first of the last seven.
        IndexSaldoAcumuladoBH = 7
        ' Equal to IndexSaldoAcumuladoBH, so both offsets name the same cell of every row.
        IndexPenalizacaoBH = 7
        ' Fixed to True for this listing; no setting or column is consulted to decide it.
        blnOcultarAcumuladoBH = True
        ' Also fixed to True here, whatever columns the listing has.
        blnOcultarFalhaPicagem = True
        ' IIf evaluates both branches and returns an Object that is converted on assignment. The
        ' result is 2 when the listing has a Semana column and 0 when it has none.
        ' Columns.Contains returns False for an absent name rather than throwing.
        intTotais = IIf(dtColunas.Columns.Contains("Semana"), 2, 0)
        ' The day rows keep their own balance; the accumulated one goes on the rows without a day.
        blnOcultarAcumuladoDiarioBH = True
        ' The bank of hours counts from the first day listed.
        If IsDate(LigacaoFastOLEDB.FastExecScalar("Select Min(Data2) From " & SQL)) Then dtDataInicioProcessamento = CDate(LigacaoFastOLEDB.FastExecScalar("Select Min(Data2) From " & SQL))

        ' Runs after every offset, switch and date above has been set. That order means Imprimir,
        ' the only later step, sees their final values.
        InicializarCores()
        ' This is the last step. Page_Init left all 301 panels hidden, so which blocks appear
        ' depends on the block numbers that get a Cabecalho call during printing.
        Imprimir()
    End Sub

    ''' <summary>
    ''' Fills the header of block n. The ImprimirLogo setting is read from the database on every
    ''' call, so each header reflects the value at the time it is built.
    ''' </summary>
    Protected Sub Cabecalho(ByVal n As Integer)
        ' FindControl returns a plain Control, which is narrowed to Panel on assignment. For n
        ' outside 1 to 301 no such control exists, the variable is Nothing, and setting Visible
        ' below throws NullReferenceException.
        Dim pnlNumeroEmpregado As Panel = FindControl("pnlNumeroEmpregado" & n)
        ' The label lookups use the same suffix, so building block n's header never touches
        ' another block's controls.
        Dim lblCronos As Label = FindControl("lblCronos" & n)
        Dim lblNomeEmpresa As Label = FindControl("lblNomeEmpresa" & n)
        ' This is the Image whose ImageUrl Page_Init pointed at ~/Imagens/Logo.jpg, the path the
        ' extraction below writes to.
        Dim ImgCabecalho As Image = FindControl("ImgCabecalho" & n)
        ' This is lblTitulo, without the underscore. lbl_Titulo of the same block is not looked up
        ' here and keeps whatever text it already had.
        Dim lblTitulo As Label = FindControl("lblTitulo" & n)

        ' This line is what makes the block render. Until it runs, Page_Init's Visible=False hides
        ' the panel, its grid and its page break.
        pnlNumeroEmpregado.Visible = True
        ' A fixed text, identical on every header.
        lblCronos.Text = "Cronos®"
        ' Read from FuncoesWeb on each call. Whether this label is shown is decided below by the
        ' logo setting.
        lblNomeEmpresa.Text = FuncoesWeb.NomeEmpresa

        'Verificar se pode colocar a imagem do cabeçalho ou não
        Dim intImprimirLogo As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & ""))
        ' The setting maps as follows. Values 0 and 3 show the company name only. Values 2 and 5
        ' show both the name and the logo. Values 1, 4 and any other number show the logo only. A
        ' missing row or a null comes back as "", and Val turns "" into 0. Text that does not
        ' start with a digit also becomes 0. Both cases therefore show the name only.
        lblNomeEmpresa.Visible = (intImprimirLogo = 0 Or intImprimirLogo = 2 Or intImprimirLogo = 3 Or intImprimirLogo = 5)
        ImgCabecalho.Visible = Not (intImprimirLogo = 0) And Not (intImprimirLogo = 3)

        ' The logo is extracted only when the setting allows it. If extraction fails, only the
        ' image is hidden and the name label keeps the visibility set above. So for settings 1 and
        ' 4, a failed extraction leaves the header with neither the name nor the logo. Every
        ' header writes to the same file, Imagens\Logo.jpg under the application's physical root,
        ' so all headers on the page share one logo file.
        If ImgCabecalho.Visible = True Then
            'Extrair a imagem da base de dados. Retorna Falso se não existir ou não estiver corretamente inserida...
            If Not FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath & "Imagens\", "Logo.jpg") Then ImgCabecalho.Visible = False
        End If

        ' Set after the logo step whatever its outcome, so a failed extraction never leaves the
        ' title empty. Relatorios.LerTitulo is called once per header built.
        lblTitulo.Text = Relatorios.LerTitulo()
    End Sub

    ''' <summary>
    ''' Binds grdDados of block n to the result of the validated query for the given employee.
    ''' </summary>
    Protected Sub CarregaGrelha(ByVal n As Integer, ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        ' Uses the same lookup pattern as Cabecalho. For n outside 1 to 301 the variable is
        ' Nothing, and assigning DataSource below throws. The panel is not made visible here, so a
        ' grid bound without a Cabecalho call for the same n stays hidden.
        Dim grdDados As GridView = FindControl("grdDados" & n)
        ' The next query replaces this table with the one FastExecReader returns, and the Clear at
        ' the end acts on that returned table.
        Dim rsDados As New DataTable

        ' The incoming query always goes through ValidarstrSql with the employee number before it
        ' runs. Only the returned text is executed.
        strSql = ValidarstrSql(strSql, lngNumeroEmpregado)

        ' The rewritten text runs here, once per call, and its result becomes the grid's rows. If
        ' ValidarstrSql or this call throws, the exception reaches the caller and DataBind is
        ' never reached.
        rsDados = LigacaoFastOLEDB.FastExecReader(strSql)

        ' Page_Load's offsets from the end, such as IndexNotas, match the grid's cells only when
        ' this result has the listing's column layout.
        grdDados.DataSource = rsDados
        ' DataBind creates the rows and raises RowDataBound once per row. On grids wired in
        ' Page_Init, that runs grdDados_RowData, which reads the fields set in Page_Load.
        ' CarregaGrelha must therefore not run before Page_Load has set them.
        grdDados.DataBind()

        ' Clear runs after DataBind because the grid builds its rows during the bind. Moving it
        ' before DataBind would bind an empty table and render no rows.
        rsDados.Clear()
    End Sub

    ''' <summary>
    ''' Fixes the block number to 1 so a caller can fill the first header without passing it. The
    ''' work, including the read of the logo setting and the logo extraction, happens in Cabecalho.
    ''' Every numbered Cabecalho below does the same for its own number, and calling one twice
    ''' simply refills the same header.
    ''' </summary>
    Protected Sub Cabecalho1()
        Cabecalho(1)
    End Sub
    ''' <summary>
    ''' Passes both arguments through unchanged with n fixed to 1. Grid 1 got grdDados_RowData in
    ''' Page_Init, so every row bound here runs that handler. Binding alone does not show the block;
    ''' Cabecalho1 must also run for grid 1 to be rendered.
    ''' </summary>
    Protected Sub CarregaGrelha1(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(1, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' Block 2 is independent of block 1, with its own panel, labels and grid. It stays hidden
    ''' until this wrapper, or Cabecalho(2), runs.
    ''' </summary>
    Protected Sub Cabecalho2()
        Cabecalho(2)
    End Sub
    ''' <summary>
    ''' Each call runs ValidarstrSql and one query for the given employee. Calling CarregaGrelha2
    ''' again binds grid 2 to the new result, whose rows replace the ones bound before.
    ''' </summary>
    Protected Sub CarregaGrelha2(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(2, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho3()
        Cabecalho(3)
    End Sub
    Protected Sub CarregaGrelha3(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(3, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho4()
        Cabecalho(4)
    End Sub
    Protected Sub CarregaGrelha4(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(4, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho5()
        Cabecalho(5)
    End Sub
    Protected Sub CarregaGrelha5(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(5, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho6()
        Cabecalho(6)
    End Sub
    Protected Sub CarregaGrelha6(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(6, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho7()
        Cabecalho(7)
    End Sub
    Protected Sub CarregaGrelha7(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(7, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho8()
        Cabecalho(8)
    End Sub
    Protected Sub CarregaGrelha8(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(8, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho9()
        Cabecalho(9)
    End Sub
    Protected Sub CarregaGrelha9(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(9, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' Looks up pnlNumeroEmpregado10 and the other controls ending in 10. FindControl matches the
    ''' whole ID, so block 1's controls, whose IDs are a prefix of these, are never picked up.
    ''' </summary>
    Protected Sub Cabecalho10()
        Cabecalho(10)
    End Sub
    ''' <summary>
    ''' Binds grdDados10. The employee number is forwarded to ValidarstrSql unchanged, as a Long.
    ''' </summary>
    Protected Sub CarregaGrelha10(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(10, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho11()
        Cabecalho(11)
    End Sub
    Protected Sub CarregaGrelha11(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(11, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho12()
        Cabecalho(12)
    End Sub
    Protected Sub CarregaGrelha12(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(12, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho13()
        Cabecalho(13)
    End Sub
    Protected Sub CarregaGrelha13(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(13, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho14()
        Cabecalho(14)
    End Sub
    Protected Sub CarregaGrelha14(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(14, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho15()
        Cabecalho(15)
    End Sub
    Protected Sub CarregaGrelha15(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(15, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho16()
        Cabecalho(16)
    End Sub
    Protected Sub CarregaGrelha16(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(16, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho17()
        Cabecalho(17)
    End Sub
    Protected Sub CarregaGrelha17(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(17, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho18()
        Cabecalho(18)
    End Sub
    Protected Sub CarregaGrelha18(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(18, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho19()
        Cabecalho(19)
    End Sub
    Protected Sub CarregaGrelha19(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(19, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho20()
        Cabecalho(20)
    End Sub
    Protected Sub CarregaGrelha20(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(20, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho21()
        Cabecalho(21)
    End Sub
    Protected Sub CarregaGrelha21(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(21, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho22()
        Cabecalho(22)
    End Sub
    Protected Sub CarregaGrelha22(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(22, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho23()
        Cabecalho(23)
    End Sub
    Protected Sub CarregaGrelha23(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(23, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho24()
        Cabecalho(24)
    End Sub
    Protected Sub CarregaGrelha24(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(24, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' Every numbered header re-reads ImprimirLogo and, when the logo is shown, writes
    ''' Imagens\Logo.jpg again. Filling 25 headers means 25 reads and up to 25 extractions into that
    ''' one file.
    ''' </summary>
    Protected Sub Cabecalho25()
        Cabecalho(25)
    End Sub
    ''' <summary>
    ''' The table bound to grid 25 is emptied right after DataBind, so only the grid's own rows
    ''' carry the data on. The table is local to CarregaGrelha and is not kept after the call.
    ''' </summary>
    Protected Sub CarregaGrelha25(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(25, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho26()
        Cabecalho(26)
    End Sub
    Protected Sub CarregaGrelha26(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(26, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho27()
        Cabecalho(27)
    End Sub
    Protected Sub CarregaGrelha27(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(27, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho28()
        Cabecalho(28)
    End Sub
    Protected Sub CarregaGrelha28(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(28, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho29()
        Cabecalho(29)
    End Sub
    Protected Sub CarregaGrelha29(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(29, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho30()
        Cabecalho(30)
    End Sub
    Protected Sub CarregaGrelha30(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(30, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho31()
        Cabecalho(31)
    End Sub
    Protected Sub CarregaGrelha31(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(31, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho32()
        Cabecalho(32)
    End Sub
    Protected Sub CarregaGrelha32(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(32, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho33()
        Cabecalho(33)
    End Sub
    Protected Sub CarregaGrelha33(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(33, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho34()
        Cabecalho(34)
    End Sub
    Protected Sub CarregaGrelha34(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(34, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho35()
        Cabecalho(35)
    End Sub
    Protected Sub CarregaGrelha35(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(35, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho36()
        Cabecalho(36)
    End Sub
    Protected Sub CarregaGrelha36(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(36, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho37()
        Cabecalho(37)
    End Sub
    Protected Sub CarregaGrelha37(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(37, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho38()
        Cabecalho(38)
    End Sub
    Protected Sub CarregaGrelha38(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(38, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho39()
        Cabecalho(39)
    End Sub
    Protected Sub CarregaGrelha39(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(39, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho40()
        Cabecalho(40)
    End Sub
    Protected Sub CarregaGrelha40(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(40, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho41()
        Cabecalho(41)
    End Sub
    Protected Sub CarregaGrelha41(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(41, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho42()
        Cabecalho(42)
    End Sub
    Protected Sub CarregaGrelha42(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(42, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho43()
        Cabecalho(43)
    End Sub
    Protected Sub CarregaGrelha43(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(43, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho44()
        Cabecalho(44)
    End Sub
    Protected Sub CarregaGrelha44(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(44, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho45()
        Cabecalho(45)
    End Sub
    Protected Sub CarregaGrelha45(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(45, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho46()
        Cabecalho(46)
    End Sub
    Protected Sub CarregaGrelha46(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(46, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho47()
        Cabecalho(47)
    End Sub
    Protected Sub CarregaGrelha47(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(47, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho48()
        Cabecalho(48)
    End Sub
    Protected Sub CarregaGrelha48(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(48, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho49()
        Cabecalho(49)
    End Sub
    Protected Sub CarregaGrelha49(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(49, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' Panels were added to the form in ascending order. Block 50 therefore renders after block 49
    ''' and before block 51, whatever order the wrappers are called in.
    ''' </summary>
    Protected Sub Cabecalho50()
        Cabecalho(50)
    End Sub
    ''' <summary>
    ''' Grid 50 is bound only when this runs. A block that gets a header but no CarregaGrelha call
    ''' shows its header with no grid rows beneath it.
    ''' </summary>
    Protected Sub CarregaGrelha50(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(50, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho51()
        Cabecalho(51)
    End Sub
    Protected Sub CarregaGrelha51(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(51, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho52()
        Cabecalho(52)
    End Sub
    Protected Sub CarregaGrelha52(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(52, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho53()
        Cabecalho(53)
    End Sub
    Protected Sub CarregaGrelha53(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(53, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho54()
        Cabecalho(54)
    End Sub
    Protected Sub CarregaGrelha54(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(54, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho55()
        Cabecalho(55)
    End Sub
    Protected Sub CarregaGrelha55(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(55, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho56()
        Cabecalho(56)
    End Sub
    Protected Sub CarregaGrelha56(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(56, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho57()
        Cabecalho(57)
    End Sub
    Protected Sub CarregaGrelha57(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(57, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho58()
        Cabecalho(58)
    End Sub
    Protected Sub CarregaGrelha58(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(58, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho59()
        Cabecalho(59)
    End Sub
    Protected Sub CarregaGrelha59(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(59, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho60()
        Cabecalho(60)
    End Sub
    Protected Sub CarregaGrelha60(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(60, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho61()
        Cabecalho(61)
    End Sub
    Protected Sub CarregaGrelha61(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(61, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho62()
        Cabecalho(62)
    End Sub
    Protected Sub CarregaGrelha62(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(62, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho63()
        Cabecalho(63)
    End Sub
    Protected Sub CarregaGrelha63(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(63, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho64()
        Cabecalho(64)
    End Sub
    Protected Sub CarregaGrelha64(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(64, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho65()
        Cabecalho(65)
    End Sub
    Protected Sub CarregaGrelha65(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(65, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho66()
        Cabecalho(66)
    End Sub
    Protected Sub CarregaGrelha66(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(66, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho67()
        Cabecalho(67)
    End Sub
    Protected Sub CarregaGrelha67(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(67, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho68()
        Cabecalho(68)
    End Sub
    Protected Sub CarregaGrelha68(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(68, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho69()
        Cabecalho(69)
    End Sub
    Protected Sub CarregaGrelha69(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(69, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho70()
        Cabecalho(70)
    End Sub
    Protected Sub CarregaGrelha70(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(70, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho71()
        Cabecalho(71)
    End Sub
    Protected Sub CarregaGrelha71(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(71, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho72()
        Cabecalho(72)
    End Sub
    Protected Sub CarregaGrelha72(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(72, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho73()
        Cabecalho(73)
    End Sub
    Protected Sub CarregaGrelha73(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(73, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho74()
        Cabecalho(74)
    End Sub
    Protected Sub CarregaGrelha74(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(74, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' Block 75's controls were also offered by name to the page class in Page_Init. If the class
    ''' declares a member such as pnlNumeroEmpregado75, that member and the control found here are
    ''' the same object.
    ''' </summary>
    Protected Sub Cabecalho75()
        Cabecalho(75)
    End Sub
    ''' <summary>
    ''' FastExecReader runs once per call, so binding grids 1 to 75 one by one takes 75 separate
    ''' queries, one per grid.
    ''' </summary>
    Protected Sub CarregaGrelha75(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(75, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho76()
        Cabecalho(76)
    End Sub
    Protected Sub CarregaGrelha76(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(76, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho77()
        Cabecalho(77)
    End Sub
    Protected Sub CarregaGrelha77(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(77, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho78()
        Cabecalho(78)
    End Sub
    Protected Sub CarregaGrelha78(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(78, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho79()
        Cabecalho(79)
    End Sub
    Protected Sub CarregaGrelha79(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(79, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho80()
        Cabecalho(80)
    End Sub
    Protected Sub CarregaGrelha80(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(80, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho81()
        Cabecalho(81)
    End Sub
    Protected Sub CarregaGrelha81(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(81, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho82()
        Cabecalho(82)
    End Sub
    Protected Sub CarregaGrelha82(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(82, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho83()
        Cabecalho(83)
    End Sub
    Protected Sub CarregaGrelha83(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(83, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho84()
        Cabecalho(84)
    End Sub
    Protected Sub CarregaGrelha84(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(84, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho85()
        Cabecalho(85)
    End Sub
    Protected Sub CarregaGrelha85(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(85, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho86()
        Cabecalho(86)
    End Sub
    Protected Sub CarregaGrelha86(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(86, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho87()
        Cabecalho(87)
    End Sub
    Protected Sub CarregaGrelha87(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(87, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho88()
        Cabecalho(88)
    End Sub
    Protected Sub CarregaGrelha88(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(88, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho89()
        Cabecalho(89)
    End Sub
    Protected Sub CarregaGrelha89(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(89, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho90()
        Cabecalho(90)
    End Sub
    Protected Sub CarregaGrelha90(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(90, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho91()
        Cabecalho(91)
    End Sub
    Protected Sub CarregaGrelha91(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(91, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho92()
        Cabecalho(92)
    End Sub
    Protected Sub CarregaGrelha92(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(92, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho93()
        Cabecalho(93)
    End Sub
    Protected Sub CarregaGrelha93(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(93, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho94()
        Cabecalho(94)
    End Sub
    Protected Sub CarregaGrelha94(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(94, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho95()
        Cabecalho(95)
    End Sub
    Protected Sub CarregaGrelha95(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(95, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho96()
        Cabecalho(96)
    End Sub
    Protected Sub CarregaGrelha96(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(96, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho97()
        Cabecalho(97)
    End Sub
    Protected Sub CarregaGrelha97(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(97, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho98()
        Cabecalho(98)
    End Sub
    Protected Sub CarregaGrelha98(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(98, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho99()
        Cabecalho(99)
    End Sub
    Protected Sub CarregaGrelha99(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(99, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' Builds the header of the hundredth block. Its controls carry three-digit suffixes, such as
    ''' lblTitulo100, and were created by the same Page_Init loop as the rest.
    ''' </summary>
    Protected Sub Cabecalho100()
        Cabecalho(100)
    End Sub
    ''' <summary>
    ''' After grid 100 is bound, its source table is emptied, but the rows already created in the
    ''' grid stay and are rendered.
    ''' </summary>
    Protected Sub CarregaGrelha100(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(100, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho101()
        Cabecalho(101)
    End Sub
    Protected Sub CarregaGrelha101(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(101, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho102()
        Cabecalho(102)
    End Sub
    Protected Sub CarregaGrelha102(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(102, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho103()
        Cabecalho(103)
    End Sub
    Protected Sub CarregaGrelha103(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(103, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho104()
        Cabecalho(104)
    End Sub
    Protected Sub CarregaGrelha104(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(104, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho105()
        Cabecalho(105)
    End Sub
    Protected Sub CarregaGrelha105(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(105, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho106()
        Cabecalho(106)
    End Sub
    Protected Sub CarregaGrelha106(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(106, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho107()
        Cabecalho(107)
    End Sub
    Protected Sub CarregaGrelha107(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(107, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho108()
        Cabecalho(108)
    End Sub
    Protected Sub CarregaGrelha108(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(108, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho109()
        Cabecalho(109)
    End Sub
    Protected Sub CarregaGrelha109(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(109, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho110()
        Cabecalho(110)
    End Sub
    Protected Sub CarregaGrelha110(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(110, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho111()
        Cabecalho(111)
    End Sub
    Protected Sub CarregaGrelha111(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(111, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho112()
        Cabecalho(112)
    End Sub
    Protected Sub CarregaGrelha112(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(112, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho113()
        Cabecalho(113)
    End Sub
    Protected Sub CarregaGrelha113(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(113, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho114()
        Cabecalho(114)
    End Sub
    Protected Sub CarregaGrelha114(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(114, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho115()
        Cabecalho(115)
    End Sub
    Protected Sub CarregaGrelha115(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(115, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho116()
        Cabecalho(116)
    End Sub
    Protected Sub CarregaGrelha116(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(116, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho117()
        Cabecalho(117)
    End Sub
    Protected Sub CarregaGrelha117(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(117, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho118()
        Cabecalho(118)
    End Sub
    Protected Sub CarregaGrelha118(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(118, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho119()
        Cabecalho(119)
    End Sub
    Protected Sub CarregaGrelha119(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(119, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho120()
        Cabecalho(120)
    End Sub
    Protected Sub CarregaGrelha120(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(120, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho121()
        Cabecalho(121)
    End Sub
    Protected Sub CarregaGrelha121(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(121, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho122()
        Cabecalho(122)
    End Sub
    Protected Sub CarregaGrelha122(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(122, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho123()
        Cabecalho(123)
    End Sub
    Protected Sub CarregaGrelha123(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(123, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho124()
        Cabecalho(124)
    End Sub
    Protected Sub CarregaGrelha124(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(124, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' lblCronos125 always receives the same fixed text. Only the visibility of the company name
    ''' and the logo varies, and both are driven by the one setting read inside Cabecalho.
    ''' </summary>
    Protected Sub Cabecalho125()
        Cabecalho(125)
    End Sub
    ''' <summary>
    ''' Grid 125 lies below 248, so grdDados_RowData reaches its rows through the AddHandler in
    ''' Page_Init rather than a Handles clause.
    ''' </summary>
    Protected Sub CarregaGrelha125(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(125, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho126()
        Cabecalho(126)
    End Sub
    Protected Sub CarregaGrelha126(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(126, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho127()
        Cabecalho(127)
    End Sub
    Protected Sub CarregaGrelha127(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(127, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho128()
        Cabecalho(128)
    End Sub
    Protected Sub CarregaGrelha128(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(128, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho129()
        Cabecalho(129)
    End Sub
    Protected Sub CarregaGrelha129(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(129, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho130()
        Cabecalho(130)
    End Sub
    Protected Sub CarregaGrelha130(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(130, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho131()
        Cabecalho(131)
    End Sub
    Protected Sub CarregaGrelha131(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(131, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho132()
        Cabecalho(132)
    End Sub
    Protected Sub CarregaGrelha132(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(132, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho133()
        Cabecalho(133)
    End Sub
    Protected Sub CarregaGrelha133(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(133, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho134()
        Cabecalho(134)
    End Sub
    Protected Sub CarregaGrelha134(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(134, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho135()
        Cabecalho(135)
    End Sub
    Protected Sub CarregaGrelha135(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(135, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho136()
        Cabecalho(136)
    End Sub
    Protected Sub CarregaGrelha136(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(136, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho137()
        Cabecalho(137)
    End Sub
    Protected Sub CarregaGrelha137(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(137, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho138()
        Cabecalho(138)
    End Sub
    Protected Sub CarregaGrelha138(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(138, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho139()
        Cabecalho(139)
    End Sub
    Protected Sub CarregaGrelha139(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(139, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho140()
        Cabecalho(140)
    End Sub
    Protected Sub CarregaGrelha140(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(140, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho141()
        Cabecalho(141)
    End Sub
    Protected Sub CarregaGrelha141(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(141, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho142()
        Cabecalho(142)
    End Sub
    Protected Sub CarregaGrelha142(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(142, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho143()
        Cabecalho(143)
    End Sub
    Protected Sub CarregaGrelha143(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(143, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho144()
        Cabecalho(144)
    End Sub
    Protected Sub CarregaGrelha144(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(144, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho145()
        Cabecalho(145)
    End Sub
    Protected Sub CarregaGrelha145(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(145, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho146()
        Cabecalho(146)
    End Sub
    Protected Sub CarregaGrelha146(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(146, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho147()
        Cabecalho(147)
    End Sub
    Protected Sub CarregaGrelha147(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(147, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho148()
        Cabecalho(148)
    End Sub
    Protected Sub CarregaGrelha148(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(148, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho149()
        Cabecalho(149)
    End Sub
    Protected Sub CarregaGrelha149(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(149, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' n is fixed to 150. Neither the wrapper nor Cabecalho catches anything, so an exception
    ''' inside Cabecalho, such as a failed database read, propagates out of this wrapper unchanged.
    ''' </summary>
    Protected Sub Cabecalho150()
        Cabecalho(150)
    End Sub
    ''' <summary>
    ''' Same pass-through for grid 150. If the query throws, nothing is bound to this grid and the
    ''' caller receives the exception.
    ''' </summary>
    Protected Sub CarregaGrelha150(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(150, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho151()
        Cabecalho(151)
    End Sub
    Protected Sub CarregaGrelha151(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(151, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho152()
        Cabecalho(152)
    End Sub
    Protected Sub CarregaGrelha152(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(152, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho153()
        Cabecalho(153)
    End Sub
    Protected Sub CarregaGrelha153(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(153, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho154()
        Cabecalho(154)
    End Sub
    Protected Sub CarregaGrelha154(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(154, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho155()
        Cabecalho(155)
    End Sub
    Protected Sub CarregaGrelha155(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(155, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho156()
        Cabecalho(156)
    End Sub
    Protected Sub CarregaGrelha156(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(156, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho157()
        Cabecalho(157)
    End Sub
    Protected Sub CarregaGrelha157(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(157, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho158()
        Cabecalho(158)
    End Sub
    Protected Sub CarregaGrelha158(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(158, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho159()
        Cabecalho(159)
    End Sub
    Protected Sub CarregaGrelha159(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(159, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho160()
        Cabecalho(160)
    End Sub
    Protected Sub CarregaGrelha160(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(160, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho161()
        Cabecalho(161)
    End Sub
    Protected Sub CarregaGrelha161(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(161, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho162()
        Cabecalho(162)
    End Sub
    Protected Sub CarregaGrelha162(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(162, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho163()
        Cabecalho(163)
    End Sub
    Protected Sub CarregaGrelha163(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(163, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho164()
        Cabecalho(164)
    End Sub
    Protected Sub CarregaGrelha164(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(164, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho165()
        Cabecalho(165)
    End Sub
    Protected Sub CarregaGrelha165(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(165, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho166()
        Cabecalho(166)
    End Sub
    Protected Sub CarregaGrelha166(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(166, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho167()
        Cabecalho(167)
    End Sub
    Protected Sub CarregaGrelha167(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(167, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho168()
        Cabecalho(168)
    End Sub
    Protected Sub CarregaGrelha168(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(168, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho169()
        Cabecalho(169)
    End Sub
    Protected Sub CarregaGrelha169(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(169, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho170()
        Cabecalho(170)
    End Sub
    Protected Sub CarregaGrelha170(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(170, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho171()
        Cabecalho(171)
    End Sub
    Protected Sub CarregaGrelha171(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(171, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho172()
        Cabecalho(172)
    End Sub
    Protected Sub CarregaGrelha172(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(172, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho173()
        Cabecalho(173)
    End Sub
    Protected Sub CarregaGrelha173(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(173, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho174()
        Cabecalho(174)
    End Sub
    Protected Sub CarregaGrelha174(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(174, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' Block 175 is one of the 301 panels built on every request, whether or not this wrapper is
    ''' ever called.
    ''' </summary>
    Protected Sub Cabecalho175()
        Cabecalho(175)
    End Sub
    ''' <summary>
    ''' Any number of grids can be bound in one request. Each call touches only grdDados175 and
    ''' leaves every other grid as it was.
    ''' </summary>
    Protected Sub CarregaGrelha175(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(175, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho176()
        Cabecalho(176)
    End Sub
    Protected Sub CarregaGrelha176(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(176, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho177()
        Cabecalho(177)
    End Sub
    Protected Sub CarregaGrelha177(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(177, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho178()
        Cabecalho(178)
    End Sub
    Protected Sub CarregaGrelha178(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(178, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho179()
        Cabecalho(179)
    End Sub
    Protected Sub CarregaGrelha179(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(179, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho180()
        Cabecalho(180)
    End Sub
    Protected Sub CarregaGrelha180(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(180, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho181()
        Cabecalho(181)
    End Sub
    Protected Sub CarregaGrelha181(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(181, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho182()
        Cabecalho(182)
    End Sub
    Protected Sub CarregaGrelha182(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(182, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho183()
        Cabecalho(183)
    End Sub
    Protected Sub CarregaGrelha183(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(183, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho184()
        Cabecalho(184)
    End Sub
    Protected Sub CarregaGrelha184(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(184, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho185()
        Cabecalho(185)
    End Sub
    Protected Sub CarregaGrelha185(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(185, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho186()
        Cabecalho(186)
    End Sub
    Protected Sub CarregaGrelha186(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(186, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho187()
        Cabecalho(187)
    End Sub
    Protected Sub CarregaGrelha187(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(187, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho188()
        Cabecalho(188)
    End Sub
    Protected Sub CarregaGrelha188(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(188, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho189()
        Cabecalho(189)
    End Sub
    Protected Sub CarregaGrelha189(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(189, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho190()
        Cabecalho(190)
    End Sub
    Protected Sub CarregaGrelha190(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(190, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho191()
        Cabecalho(191)
    End Sub
    Protected Sub CarregaGrelha191(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(191, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho192()
        Cabecalho(192)
    End Sub
    Protected Sub CarregaGrelha192(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(192, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho193()
        Cabecalho(193)
    End Sub
    Protected Sub CarregaGrelha193(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(193, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho194()
        Cabecalho(194)
    End Sub
    Protected Sub CarregaGrelha194(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(194, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho195()
        Cabecalho(195)
    End Sub
    Protected Sub CarregaGrelha195(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(195, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho196()
        Cabecalho(196)
    End Sub
    Protected Sub CarregaGrelha196(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(196, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho197()
        Cabecalho(197)
    End Sub
    Protected Sub CarregaGrelha197(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(197, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho198()
        Cabecalho(198)
    End Sub
    Protected Sub CarregaGrelha198(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(198, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho199()
        Cabecalho(199)
    End Sub
    Protected Sub CarregaGrelha199(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(199, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' The logo visibility decided inside Cabecalho applies to ImgCabecalho200 only. Other blocks'
    ''' images keep whatever their own Cabecalho calls set.
    ''' </summary>
    Protected Sub Cabecalho200()
        Cabecalho(200)
    End Sub
    ''' <summary>
    ''' The SQL text handed to this wrapper is not changed for the caller. It is passed ByVal, so
    ''' ValidarstrSql's result replaces only CarregaGrelha's own copy of the parameter.
    ''' </summary>
    Protected Sub CarregaGrelha200(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(200, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho201()
        Cabecalho(201)
    End Sub
    Protected Sub CarregaGrelha201(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(201, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho202()
        Cabecalho(202)
    End Sub
    Protected Sub CarregaGrelha202(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(202, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho203()
        Cabecalho(203)
    End Sub
    Protected Sub CarregaGrelha203(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(203, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho204()
        Cabecalho(204)
    End Sub
    Protected Sub CarregaGrelha204(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(204, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho205()
        Cabecalho(205)
    End Sub
    Protected Sub CarregaGrelha205(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(205, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho206()
        Cabecalho(206)
    End Sub
    Protected Sub CarregaGrelha206(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(206, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho207()
        Cabecalho(207)
    End Sub
    Protected Sub CarregaGrelha207(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(207, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho208()
        Cabecalho(208)
    End Sub
    Protected Sub CarregaGrelha208(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(208, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho209()
        Cabecalho(209)
    End Sub
    Protected Sub CarregaGrelha209(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(209, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho210()
        Cabecalho(210)
    End Sub
    Protected Sub CarregaGrelha210(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(210, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho211()
        Cabecalho(211)
    End Sub
    Protected Sub CarregaGrelha211(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(211, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho212()
        Cabecalho(212)
    End Sub
    Protected Sub CarregaGrelha212(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(212, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho213()
        Cabecalho(213)
    End Sub
    Protected Sub CarregaGrelha213(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(213, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho214()
        Cabecalho(214)
    End Sub
    Protected Sub CarregaGrelha214(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(214, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho215()
        Cabecalho(215)
    End Sub
    Protected Sub CarregaGrelha215(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(215, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho216()
        Cabecalho(216)
    End Sub
    Protected Sub CarregaGrelha216(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(216, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho217()
        Cabecalho(217)
    End Sub
    Protected Sub CarregaGrelha217(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(217, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho218()
        Cabecalho(218)
    End Sub
    Protected Sub CarregaGrelha218(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(218, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho219()
        Cabecalho(219)
    End Sub
    Protected Sub CarregaGrelha219(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(219, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho220()
        Cabecalho(220)
    End Sub
    Protected Sub CarregaGrelha220(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(220, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho221()
        Cabecalho(221)
    End Sub
    Protected Sub CarregaGrelha221(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(221, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho222()
        Cabecalho(222)
    End Sub
    Protected Sub CarregaGrelha222(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(222, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho223()
        Cabecalho(223)
    End Sub
    Protected Sub CarregaGrelha223(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(223, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho224()
        Cabecalho(224)
    End Sub
    Protected Sub CarregaGrelha224(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(224, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' The company name is fetched from FuncoesWeb again for this header, so block 225 shows the
    ''' value in force at the moment it is built.
    ''' </summary>
    Protected Sub Cabecalho225()
        Cabecalho(225)
    End Sub
    ''' <summary>
    ''' Page_Load computes the offsets from the end once, and they apply to grid 225 exactly as to
    ''' every other grid bound during the request.
    ''' </summary>
    Protected Sub CarregaGrelha225(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(225, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho226()
        Cabecalho(226)
    End Sub
    Protected Sub CarregaGrelha226(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(226, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho227()
        Cabecalho(227)
    End Sub
    Protected Sub CarregaGrelha227(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(227, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho228()
        Cabecalho(228)
    End Sub
    Protected Sub CarregaGrelha228(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(228, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho229()
        Cabecalho(229)
    End Sub
    Protected Sub CarregaGrelha229(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(229, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho230()
        Cabecalho(230)
    End Sub
    Protected Sub CarregaGrelha230(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(230, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho231()
        Cabecalho(231)
    End Sub
    Protected Sub CarregaGrelha231(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(231, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho232()
        Cabecalho(232)
    End Sub
    Protected Sub CarregaGrelha232(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(232, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho233()
        Cabecalho(233)
    End Sub
    Protected Sub CarregaGrelha233(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(233, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho234()
        Cabecalho(234)
    End Sub
    Protected Sub CarregaGrelha234(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(234, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho235()
        Cabecalho(235)
    End Sub
    Protected Sub CarregaGrelha235(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(235, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho236()
        Cabecalho(236)
    End Sub
    Protected Sub CarregaGrelha236(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(236, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho237()
        Cabecalho(237)
    End Sub
    Protected Sub CarregaGrelha237(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(237, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho238()
        Cabecalho(238)
    End Sub
    Protected Sub CarregaGrelha238(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(238, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho239()
        Cabecalho(239)
    End Sub
    Protected Sub CarregaGrelha239(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(239, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho240()
        Cabecalho(240)
    End Sub
    Protected Sub CarregaGrelha240(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(240, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho241()
        Cabecalho(241)
    End Sub
    Protected Sub CarregaGrelha241(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(241, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho242()
        Cabecalho(242)
    End Sub
    Protected Sub CarregaGrelha242(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(242, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho243()
        Cabecalho(243)
    End Sub
    Protected Sub CarregaGrelha243(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(243, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho244()
        Cabecalho(244)
    End Sub
    Protected Sub CarregaGrelha244(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(244, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho245()
        Cabecalho(245)
    End Sub
    Protected Sub CarregaGrelha245(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(245, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho246()
        Cabecalho(246)
    End Sub
    Protected Sub CarregaGrelha246(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(246, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' Block 247 is the highest number below the range 248 to 290 in Page_Init's test. Its grid is
    ''' therefore the last before that range to receive grdDados_RowData by AddHandler.
    ''' </summary>
    Protected Sub Cabecalho247()
        Cabecalho(247)
    End Sub
    ''' <summary>
    ''' Binding grid 247 runs grdDados_RowData through the handler added in Page_Init.
    ''' </summary>
    Protected Sub CarregaGrelha247(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(247, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' The first block of the range 248 to 290. Its header is filled exactly like every other; only
    ''' the wiring of its grid's row event differs.
    ''' </summary>
    Protected Sub Cabecalho248()
        Cabecalho(248)
    End Sub
    ''' <summary>
    ''' Grid 248 got no AddHandler in Page_Init. Its rows run grdDados_RowData only through a
    ''' Handles clause on the member that Page_Init's reflection step assigned. If the page class
    ''' has no WithEvents member named grdDados248 with that clause, these rows bind without the
    ''' handler.
    ''' </summary>
    Protected Sub CarregaGrelha248(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(248, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho249()
        Cabecalho(249)
    End Sub
    Protected Sub CarregaGrelha249(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(249, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho250()
        Cabecalho(250)
    End Sub
    Protected Sub CarregaGrelha250(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(250, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho251()
        Cabecalho(251)
    End Sub
    Protected Sub CarregaGrelha251(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(251, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho252()
        Cabecalho(252)
    End Sub
    Protected Sub CarregaGrelha252(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(252, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho253()
        Cabecalho(253)
    End Sub
    Protected Sub CarregaGrelha253(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(253, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho254()
        Cabecalho(254)
    End Sub
    Protected Sub CarregaGrelha254(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(254, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho255()
        Cabecalho(255)
    End Sub
    Protected Sub CarregaGrelha255(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(255, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho256()
        Cabecalho(256)
    End Sub
    Protected Sub CarregaGrelha256(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(256, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho257()
        Cabecalho(257)
    End Sub
    Protected Sub CarregaGrelha257(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(257, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho258()
        Cabecalho(258)
    End Sub
    Protected Sub CarregaGrelha258(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(258, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho259()
        Cabecalho(259)
    End Sub
    Protected Sub CarregaGrelha259(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(259, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho260()
        Cabecalho(260)
    End Sub
    Protected Sub CarregaGrelha260(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(260, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho261()
        Cabecalho(261)
    End Sub
    Protected Sub CarregaGrelha261(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(261, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho262()
        Cabecalho(262)
    End Sub
    Protected Sub CarregaGrelha262(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(262, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho263()
        Cabecalho(263)
    End Sub
    Protected Sub CarregaGrelha263(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(263, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho264()
        Cabecalho(264)
    End Sub
    Protected Sub CarregaGrelha264(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(264, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho265()
        Cabecalho(265)
    End Sub
    Protected Sub CarregaGrelha265(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(265, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho266()
        Cabecalho(266)
    End Sub
    Protected Sub CarregaGrelha266(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(266, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho267()
        Cabecalho(267)
    End Sub
    Protected Sub CarregaGrelha267(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(267, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho268()
        Cabecalho(268)
    End Sub
    Protected Sub CarregaGrelha268(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(268, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho269()
        Cabecalho(269)
    End Sub
    Protected Sub CarregaGrelha269(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(269, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' Block 270 is inside the Handles range, but the header code does not depend on that. Calling
    ''' Cabecalho270 has the same effect as calling Cabecalho(270).
    ''' </summary>
    Protected Sub Cabecalho270()
        Cabecalho(270)
    End Sub
    ''' <summary>
    ''' Rows of grid 270 are handled through the member wiring, like every grid from 248 to 290. The
    ''' data it binds still comes through the same ValidarstrSql path as every other grid.
    ''' </summary>
    Protected Sub CarregaGrelha270(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(270, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho271()
        Cabecalho(271)
    End Sub
    Protected Sub CarregaGrelha271(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(271, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho272()
        Cabecalho(272)
    End Sub
    Protected Sub CarregaGrelha272(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(272, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho273()
        Cabecalho(273)
    End Sub
    Protected Sub CarregaGrelha273(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(273, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho274()
        Cabecalho(274)
    End Sub
    Protected Sub CarregaGrelha274(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(274, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho275()
        Cabecalho(275)
    End Sub
    Protected Sub CarregaGrelha275(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(275, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho276()
        Cabecalho(276)
    End Sub
    Protected Sub CarregaGrelha276(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(276, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho277()
        Cabecalho(277)
    End Sub
    Protected Sub CarregaGrelha277(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(277, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho278()
        Cabecalho(278)
    End Sub
    Protected Sub CarregaGrelha278(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(278, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho279()
        Cabecalho(279)
    End Sub
    Protected Sub CarregaGrelha279(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(279, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho280()
        Cabecalho(280)
    End Sub
    Protected Sub CarregaGrelha280(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(280, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho281()
        Cabecalho(281)
    End Sub
    Protected Sub CarregaGrelha281(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(281, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho282()
        Cabecalho(282)
    End Sub
    Protected Sub CarregaGrelha282(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(282, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho283()
        Cabecalho(283)
    End Sub
    Protected Sub CarregaGrelha283(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(283, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho284()
        Cabecalho(284)
    End Sub
    Protected Sub CarregaGrelha284(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(284, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho285()
        Cabecalho(285)
    End Sub
    Protected Sub CarregaGrelha285(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(285, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho286()
        Cabecalho(286)
    End Sub
    Protected Sub CarregaGrelha286(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(286, lngNumeroEmpregado, strSql)
    End Sub

    Protected Sub Cabecalho287()
        Cabecalho(287)
    End Sub
    Protected Sub CarregaGrelha287(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(287, lngNumeroEmpregado, strSql)
    End Sub

    ''' <summary>
    ''' This is the last numbered header wrapper. Blocks 289 to 301 exist but have no numbered
    ''' wrappers, so their headers are filled only by calling Cabecalho(n) directly.
    ''' </summary>
    Protected Sub Cabecalho288()
        Cabecalho(288)
    End Sub
    ''' <summary>
    ''' This is the last numbered grid wrapper. Grids 289 and 290 are still in the Handles range,
    ''' and grids 291 to 301 have grdDados_RowData attached by Page_Init. None of them has a
    ''' numbered wrapper, so each is reachable only through CarregaGrelha(n).
    ''' </summary>
    Protected Sub CarregaGrelha288(ByVal lngNumeroEmpregado As Long, ByVal strSql As String)
        CarregaGrelha(288, lngNumeroEmpregado, strSql)
    End Sub

End Class
