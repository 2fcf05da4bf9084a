/*
 * Declares the server controls for three identical copies of a per-employee page block, numbered
 * 277, 278 and 279, plus one panel numbered 276, as members of the report page's partial class.
 * Each block holds a header image, a set of labels, a main GridView, two further GridViews and
 * footer panels, repeated with only the numeric suffix changing. Only the three main grids have
 * explicit accessors: their setters move the grid's RowDataBound subscription onto whatever
 * instance is assigned, so each block's rows are handled by the method carrying the same suffix.
 * Every other member is a plain auto-property whose assignment has no side effect.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Data.SqlClient;
using System.Net.Mail;

using System.Drawing;

public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page
{
    /// <summary>
    /// Backing fields for the three main grids; they are read and written only through the
    /// grdDados277/278/279 properties, so the event wiring in those setters stays in step with the
    /// stored instance.
    /// </summary>
    private System.Web.UI.WebControls.GridView _grdDados277;
    private System.Web.UI.WebControls.GridView _grdDados278;
    private System.Web.UI.WebControls.GridView _grdDados279;

    /// <summary>
    /// The lone member numbered 276 here; the sequence of 277 members starts right after it.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado276 { get; set; }
    /// <summary>
    /// First member of block 277; the members down to pnlNumeroEmpregado277 follow the same order
    /// as blocks 278 and 279, so a change to one block's controls usually needs the same change in
    /// the other two.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblCronos277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblTitulo277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblNome277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloOficina277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblOficina277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblAdmissao277 { get; set; }
    /// <summary>
    /// Assigning this property rewires the RowDataBound event rather than just storing the
    /// reference, so every row bound into the grid raises grdDados277_RowDataBound.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados277 {
        get {
            return _grdDados277;
        }
        set {
            // Unsubscribe from the previous grid first; without this, replacing the grid would
            // leave the old instance still calling the handler, and assigning the same grid twice
            // would end with two subscriptions and the handler running twice per row.
            if ((_grdDados277 != null)) {
                _grdDados277.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados277_RowDataBound);
            }
            _grdDados277 = value;
            // A null assignment clears the stored grid and leaves no subscription, because the
            // handler is attached only when a real grid is present.
            if ((_grdDados277 != null)) {
                _grdDados277.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados277_RowDataBound);
            }
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo277 { get; set; }
    /// <summary>
    /// The absence and extra-hours grids of each block are plain auto-properties, so no
    /// RowDataBound handler is attached to them by this code.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas277 { get; set; }
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloTexto277 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura277 { get; set; }
    /// <summary>
    /// Footer panel of block 277; blocks 278 and 279 each have a matching pnlRodapeTotais member.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais277 { get; set; }
    /// <summary>
    /// Closes block 277; the next block begins with its header image, mirroring how
    /// pnlNumeroEmpregado276 precedes ImgCabecalho277.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado277 { get; set; }
    /// <summary>
    /// Start of block 278, same member list and order as block 277.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblCronos278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblTitulo278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblNome278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloOficina278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblOficina278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblAdmissao278 { get; set; }
    /// <summary>
    /// Same pattern as grdDados277: detach from the old instance, store the new one, attach
    /// grdDados278_RowDataBound only when it is not null.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados278 {
        get {
            return _grdDados278;
        }
        set {
            if ((_grdDados278 != null)) {
                _grdDados278.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados278_RowDataBound);
            }
            _grdDados278 = value;
            if ((_grdDados278 != null)) {
                _grdDados278.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados278_RowDataBound);
            }
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo278 { get; set; }
    /// <summary>
    /// As in block 277, these two grids carry no event wiring.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas278 { get; set; }
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloTexto278 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura278 { get; set; }
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais278 { get; set; }
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado278 { get; set; }
    /// <summary>
    /// Start of block 279, again the same member list as the two blocks before it.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblCronos279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblTitulo279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblNome279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloOficina279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblOficina279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblAdmissao279 { get; set; }
    /// <summary>
    /// Same detach, store and attach sequence, tied to grdDados279_RowDataBound.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados279 {
        get {
            return _grdDados279;
        }
        set {
            if ((_grdDados279 != null)) {
                _grdDados279.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados279_RowDataBound);
            }
            _grdDados279 = value;
            if ((_grdDados279 != null)) {
                _grdDados279.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados279_RowDataBound);
            }
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo279 { get; set; }
    /// <summary>
    /// Plain auto-properties, as in the other two blocks.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas279 { get; set; }
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloTexto279 { get; set; }
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura279 { get; set; }
    /// <summary>
    /// Last member declared; block 279 ends at its footer panel, and there is no
    /// pnlNumeroEmpregado279 counterpart to the pnlNumeroEmpregado277 and pnlNumeroEmpregado278
    /// members of the earlier blocks.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais279 { get; set; }
}
