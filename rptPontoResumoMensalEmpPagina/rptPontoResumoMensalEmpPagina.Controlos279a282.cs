/*
 * Holds the server control references for report blocks 279 to 282 of the
 * relatorios_rptPontoResumoMensalEmpPagina page, as part of a partial class. Blocks 280 to 282
 * each expose a header image, paired Rotulo and lbl labels, three grids and panels, all as
 * protected virtual properties that subclasses can override. Most members are plain
 * auto-properties. The grdDados grids instead store their value in a private field, and their
 * setters move the grid's RowDataBound subscription to whichever instance is assigned. Rows bound
 * on those grids reach the page's matching grdDadosNNN_RowDataBound method, and no other grids get
 * a handler from this file.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page
{
    /// <summary>
    /// The only block-279 member declared in this file. Like every auto-property here, it holds
    /// whatever reference the page assigns and adds no logic.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.Panel pnlNumeroEmpregado279 { get; set; }
    /// <summary>
    /// First member of block 280. The members that follow repeat one fixed order, so a member's
    /// position tells which block and slot it fills.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.Image ImgCabecalho280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblNomeEmpresa280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblCronos280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblTitulo280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloEmpregado280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblNumeroEmpregado280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloSeparador280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblNome280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloCentroCusto280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblCentroCusto280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloOficina280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblOficina280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloAdmissao280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblAdmissao280 { get; set; }

    /// <summary>
    /// Backing field for grdDados280, so the setter can reach the previous grid and detach its
    /// handler.
    /// </summary>
    private global::System.Web.UI.WebControls.GridView _grdDados280;
    /// <summary>
    /// Keeps exactly one RowDataBound subscription, on the current grid only. For example,
    /// assigning grid A and then grid B leaves A with no subscription and B with one, so each row
    /// bound on B fires grdDados280_RowDataBound once.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.GridView grdDados280
    {
        get { return this._grdDados280; }
        set
        {
            // Guards against an unset field, because the first assignment has no previous grid to
            // detach from.
            if ((this._grdDados280 != null))
            {
                // Detaches from the outgoing grid so that binding a replaced grid does not still
                // call this page's handler.
                this._grdDados280.RowDataBound -= new global::System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados280_RowDataBound);
            }
            // The swap happens between detach and attach. Assigning the same instance again
            // removes the handler and re-adds it, so it ends with a single subscription, not two.
            this._grdDados280 = value;
            // Assigning null leaves the field null with no subscription, and a later non-null
            // assignment attaches normally.
            if ((this._grdDados280 != null))
            {
                this._grdDados280.RowDataBound += new global::System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados280_RowDataBound);
            }
        }
    }

    /// <summary>
    /// The hour labels in this block are plain properties. Whatever writes their Text is outside
    /// this file.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.Label RotuloHorasPrevistas280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblHorasPrevistas280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloHorasTrabalhadas280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblHorasTrabalhadas280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloHorasSaldo280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblHorasSaldo280 { get; set; }
    /// <summary>
    /// Unlike grdDados280, the two grids grdDadosFaltas280 and grdDadosExtras280 are
    /// auto-properties, so this file attaches no RowDataBound handler to them.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.GridView grdDadosFaltas280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.GridView grdDadosExtras280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloTexto280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloAssinatura280 { get; set; }
    /// <summary>
    /// Footer panel for block 280. pnlNumeroEmpregado280 follows it and precedes the block-281
    /// header, the same position pnlNumeroEmpregado279 takes before block 280.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.Panel pnlRodapeTotais280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Panel pnlNumeroEmpregado280 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Image ImgCabecalho281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblNomeEmpresa281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblCronos281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblTitulo281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloEmpregado281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblNumeroEmpregado281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloSeparador281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblNome281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloCentroCusto281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblCentroCusto281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloOficina281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblOficina281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloAdmissao281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblAdmissao281 { get; set; }

    /// <summary>
    /// Backing field for grdDados281, used the same way as _grdDados280 but wired to
    /// grdDados281_RowDataBound.
    /// </summary>
    private global::System.Web.UI.WebControls.GridView _grdDados281;
    /// <summary>
    /// Setter logic matches grdDados280: detach from the old grid if any, store the new value,
    /// attach if non-null.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.GridView grdDados281
    {
        get { return this._grdDados281; }
        set
        {
            // Skips the detach on the first assignment, when no grid has been stored yet.
            if ((this._grdDados281 != null))
            {
                this._grdDados281.RowDataBound -= new global::System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados281_RowDataBound);
            }
            // Stored before attaching, so the handler is added to the new grid and not the old
            // one.
            this._grdDados281 = value;
            if ((this._grdDados281 != null))
            {
                // The handler name ends in 281 to match this grid, and rows from the other blocks'
                // grids go to their own numbered handlers.
                this._grdDados281.RowDataBound += new global::System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados281_RowDataBound);
            }
        }
    }

    protected virtual global::System.Web.UI.WebControls.Label RotuloHorasPrevistas281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblHorasPrevistas281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloHorasTrabalhadas281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblHorasTrabalhadas281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloHorasSaldo281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblHorasSaldo281 { get; set; }
    /// <summary>
    /// grdDadosFaltas281 and grdDadosExtras281 get no handler here, the same as in block 280.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.GridView grdDadosFaltas281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.GridView grdDadosExtras281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloTexto281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloAssinatura281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Panel pnlRodapeTotais281 { get; set; }
    /// <summary>
    /// Sits between block 281's footer and block 282's header, matching pnlNumeroEmpregado280's
    /// position.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.Panel pnlNumeroEmpregado281 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Image ImgCabecalho282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblNomeEmpresa282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblCronos282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblTitulo282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloEmpregado282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblNumeroEmpregado282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloSeparador282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblNome282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloCentroCusto282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblCentroCusto282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloOficina282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblOficina282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloAdmissao282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblAdmissao282 { get; set; }

    /// <summary>
    /// Backing field for grdDados282.
    /// </summary>
    private global::System.Web.UI.WebControls.GridView _grdDados282;
    /// <summary>
    /// Same swap-and-rewire rule as the other grdDados properties, bound to
    /// grdDados282_RowDataBound.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.GridView grdDados282
    {
        get { return this._grdDados282; }
        set
        {
            // Null check before detaching, because -= on a null field reference would throw.
            if ((this._grdDados282 != null))
            {
                this._grdDados282.RowDataBound -= new global::System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados282_RowDataBound);
            }
            // Replacing the grid without the detach above would leave the old instance still
            // calling the page's handler.
            this._grdDados282 = value;
            if ((this._grdDados282 != null))
            {
                // Runs only for a non-null value, so clearing the grid leaves nothing subscribed.
                this._grdDados282.RowDataBound += new global::System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados282_RowDataBound);
            }
        }
    }

    protected virtual global::System.Web.UI.WebControls.Label RotuloHorasPrevistas282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblHorasPrevistas282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloHorasTrabalhadas282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblHorasTrabalhadas282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloHorasSaldo282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label lblHorasSaldo282 { get; set; }
    /// <summary>
    /// grdDadosFaltas282 and grdDadosExtras282 are auto-properties with no handler from this file.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.GridView grdDadosFaltas282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.GridView grdDadosExtras282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloTexto282 { get; set; }
    protected virtual global::System.Web.UI.WebControls.Label RotuloAssinatura282 { get; set; }
    /// <summary>
    /// The last member of the class in this file. Block 282 ends at its footer panel, with no
    /// pnlNumeroEmpregado282 declared after it.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.Panel pnlRodapeTotais282 { get; set; }
}
