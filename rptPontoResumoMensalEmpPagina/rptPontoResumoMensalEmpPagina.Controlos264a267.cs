/*
 * Exposes the controls of an ASP.NET Web Forms page as protected virtual properties, one per
 * control, each wrapping a backing field. The controls form repeated blocks that differ only by
 * their numeric suffix: one panel ends suffix 264, and full sets follow for 265, 266 and 267, each
 * with an image, labels, three grids and panels. Each getter returns its field as stored. Each
 * setter holds a lock on the page instance while it runs. Only the three grdDados setters do more
 * than store the value: they move the page's matching RowDataBound handler from the old grid to
 * the new one, so the handler fires only for whichever grid is currently assigned.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Data.Common;
using System.Data.OleDb;
using System.Drawing;
using Microsoft.VisualBasic;

public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState {
    /// <summary>
    /// pnlNumeroEmpregado264 is the only suffix-264 member here. Its getter returns whatever the
    /// backing field holds, with no null check or lazy creation, so callers get null until
    /// something assigns the control.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado264 {
        get {
            return _pnlNumeroEmpregado264;
        }
        // MethodImplOptions.Synchronized on an instance setter takes a lock on the page object for
        // the whole setter body. Any synchronized setter in this class blocks the others on the
        // same page. The getters carry no such attribute, so a read can overlap a write.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            // A plain store with no event wiring: replacing the panel just drops the page's
            // reference to the previous one and does not remove it from any control tree.
            _pnlNumeroEmpregado264 = value;
        }
    }

    /// <summary>
    /// Begins the suffix-265 block. The same sequence of names repeats for 266 and 267 in the same
    /// order: image, labels, grdDados, hour labels, two more grids, text labels, then panels. A
    /// change to one block's shape usually has to be mirrored in the others.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho265 {
        get {
            return _ImgCabecalho265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _ImgCabecalho265 = value;
        }
    }

    /// <summary>
    /// Same accessor pattern as the panel above: the getter returns the raw field and the
    /// synchronized setter stores it. A derived class can override either side because the property
    /// is virtual.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa265 {
        get {
            return _lblNomeEmpresa265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNomeEmpresa265 = value;
        }
    }

    /// <summary>
    /// lblCronos265 is a plain stored label with nothing attached on assignment.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblCronos265 {
        get {
            return _lblCronos265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblCronos265 = value;
        }
    }

    /// <summary>
    /// lblTitulo265 follows the same store-and-return pattern, so a new title label takes effect
    /// only once the setter has run.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblTitulo265 {
        get {
            return _lblTitulo265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblTitulo265 = value;
        }
    }

    /// <summary>
    /// From here the block pairs a Rotulo label with an lbl label that shares its name stem, such
    /// as RotuloEmpregado265 with lblNumeroEmpregado265. Pairing is by name only: nothing in these
    /// accessors links one label of a pair to the other.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado265 {
        get {
            return _RotuloEmpregado265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloEmpregado265 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado265 {
        get {
            return _lblNumeroEmpregado265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNumeroEmpregado265 = value;
        }
    }

    /// <summary>
    /// RotuloSeparador265 sits between lblNumeroEmpregado265 and lblNome265 and has no partner lbl
    /// label of its own.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador265 {
        get {
            return _RotuloSeparador265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloSeparador265 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNome265 {
        get {
            return _lblNome265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNome265 = value;
        }
    }

    /// <summary>
    /// The CentroCusto, Oficina and Admissao pairs below repeat the Rotulo/lbl naming. Each is an
    /// independent field, so assigning one label of a pair leaves the other unchanged.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto265 {
        get {
            return _RotuloCentroCusto265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloCentroCusto265 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblCentroCusto265 {
        get {
            return _lblCentroCusto265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblCentroCusto265 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloOficina265 {
        get {
            return _RotuloOficina265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloOficina265 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblOficina265 {
        get {
            return _lblOficina265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblOficina265 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao265 {
        get {
            return _RotuloAdmissao265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloAdmissao265 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblAdmissao265 {
        get {
            return _lblAdmissao265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblAdmissao265 = value;
        }
    }

    /// <summary>
    /// grdDados265 is the first property in the block whose setter does more than store. It keeps
    /// the page's grdDados265_RowDataBound handler subscribed to exactly the grid currently held.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados265 {
        get {
            return _grdDados265;
        }
        // The lock makes the detach, store and attach steps run as one unit against the other
        // synchronized setters. Two concurrent assignments therefore cannot interleave and leave
        // the handler on both grids or on neither.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            // On the first assignment the field holds no grid yet. Without this check the -= below
            // would dereference null and throw NullReferenceException before the new grid was
            // stored.
            if ((_grdDados265 != null)) {
                // Delegate removal matches on target object and method, not on delegate identity.
                // The freshly built delegate therefore removes the one added by an earlier
                // assignment. If the old grid has no such subscription, the removal does nothing.
                _grdDados265.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados265_RowDataBound);
            }
            // The store happens between detach and attach, so the subscription moves with it.
            // Assign grid A: nothing removed, one handler added. Assign A again: removed, then
            // re-added, so still one. Assign B: A loses its handler and B gains one.
            _grdDados265 = value;
            // Assigning null detaches the old grid and attaches nothing, so no grid in this slot
            // raises grdDados265_RowDataBound until a non-null grid is assigned.
            if ((_grdDados265 != null)) {
                // The handler is added only after the field is updated. Any code it runs that
                // reads grdDados265 sees the new grid, not the old one.
                _grdDados265.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados265_RowDataBound);
            }
        }
    }

    /// <summary>
    /// The three hour pairs (HorasPrevistas, HorasTrabalhadas, HorasSaldo) are plain stored labels
    /// with no formatting or computation in their accessors. Whatever fills them must set their
    /// Text separately.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas265 {
        get {
            return _RotuloHorasPrevistas265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasPrevistas265 = value;
        }
    }

    /// <summary>
    /// lblHorasPrevistas265 follows the same plain pattern: the setter replaces the reference
    /// without copying any Text from the previous label.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas265 {
        get {
            return _lblHorasPrevistas265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasPrevistas265 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas265 {
        get {
            return _RotuloHorasTrabalhadas265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasTrabalhadas265 = value;
        }
    }

    /// <summary>
    /// lblHorasTrabalhadas265 is likewise only stored and returned, with no event or state carried
    /// over between assignments.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas265 {
        get {
            return _lblHorasTrabalhadas265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasTrabalhadas265 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo265 {
        get {
            return _RotuloHorasSaldo265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasSaldo265 = value;
        }
    }

    /// <summary>
    /// lblHorasSaldo265 closes the hour pairs of this block with the same store-and-return
    /// accessors.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo265 {
        get {
            return _lblHorasSaldo265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasSaldo265 = value;
        }
    }

    /// <summary>
    /// Unlike grdDados265, this setter attaches no event. Replacing grdDadosFaltas265 wires no
    /// RowDataBound handler through this property, so any per-row handling for it has to be
    /// attached some other way.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas265 {
        get {
            return _grdDadosFaltas265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _grdDadosFaltas265 = value;
        }
    }

    /// <summary>
    /// grdDadosExtras265 is the same as grdDadosFaltas265: a plain store with no handler moved
    /// between grids.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras265 {
        get {
            return _grdDadosExtras265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _grdDadosExtras265 = value;
        }
    }

    /// <summary>
    /// RotuloTexto265 and RotuloAssinatura265 are stored like the other labels. Neither has an lbl
    /// partner in this block.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloTexto265 {
        get {
            return _RotuloTexto265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloTexto265 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura265 {
        get {
            return _RotuloAssinatura265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloAssinatura265 = value;
        }
    }

    /// <summary>
    /// pnlRodapeTotais265 is a plain panel accessor. Its setter only swaps the reference and does
    /// not touch the hour labels above it.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais265 {
        get {
            return _pnlRodapeTotais265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _pnlRodapeTotais265 = value;
        }
    }

    /// <summary>
    /// pnlNumeroEmpregado265 shares its name stem with pnlNumeroEmpregado264 but is a separate
    /// field. Assigning one leaves the other unchanged.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado265 {
        get {
            return _pnlNumeroEmpregado265;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _pnlNumeroEmpregado265 = value;
        }
    }

    /// <summary>
    /// Begins the suffix-266 block, with the same member sequence and accessor behaviour as the 265
    /// block.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho266 {
        get {
            return _ImgCabecalho266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _ImgCabecalho266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa266 {
        get {
            return _lblNomeEmpresa266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNomeEmpresa266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblCronos266 {
        get {
            return _lblCronos266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblCronos266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblTitulo266 {
        get {
            return _lblTitulo266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblTitulo266 = value;
        }
    }

    /// <summary>
    /// As in the 265 block, RotuloEmpregado266 and lblNumeroEmpregado266 are independent fields
    /// paired only by name.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado266 {
        get {
            return _RotuloEmpregado266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloEmpregado266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado266 {
        get {
            return _lblNumeroEmpregado266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNumeroEmpregado266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloSeparador266 {
        get {
            return _RotuloSeparador266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloSeparador266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNome266 {
        get {
            return _lblNome266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNome266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto266 {
        get {
            return _RotuloCentroCusto266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloCentroCusto266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblCentroCusto266 {
        get {
            return _lblCentroCusto266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblCentroCusto266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloOficina266 {
        get {
            return _RotuloOficina266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloOficina266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblOficina266 {
        get {
            return _lblOficina266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblOficina266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao266 {
        get {
            return _RotuloAdmissao266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloAdmissao266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblAdmissao266 {
        get {
            return _lblAdmissao266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblAdmissao266 = value;
        }
    }

    /// <summary>
    /// The setter wires grdDados266_RowDataBound, not the 265 handler. A block copied from another
    /// suffix must rename both the field and the handler, or the grid would raise the wrong block's
    /// handler.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados266 {
        get {
            return _grdDados266;
        }
        // Holds the page lock for the whole detach-store-attach sequence, as in the grdDados265
        // setter.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            // Skips removal on the first assignment, when no grid is held yet, which avoids a
            // NullReferenceException from the -= on a null field.
            if ((_grdDados266 != null)) {
                // Removes by target and method, so the new delegate instance cancels the earlier
                // subscription, and nothing happens if there was none.
                _grdDados266.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados266_RowDataBound);
            }
            _grdDados266 = value;
            // A null value leaves no grid subscribed, and reassigning the same grid keeps exactly
            // one subscription.
            if ((_grdDados266 != null)) {
                _grdDados266.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados266_RowDataBound);
            }
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas266 {
        get {
            return _RotuloHorasPrevistas266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasPrevistas266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas266 {
        get {
            return _lblHorasPrevistas266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasPrevistas266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas266 {
        get {
            return _RotuloHorasTrabalhadas266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasTrabalhadas266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas266 {
        get {
            return _lblHorasTrabalhadas266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasTrabalhadas266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo266 {
        get {
            return _RotuloHorasSaldo266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasSaldo266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo266 {
        get {
            return _lblHorasSaldo266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasSaldo266 = value;
        }
    }

    /// <summary>
    /// grdDadosFaltas266 and grdDadosExtras266 below only store the value, as their 265
    /// counterparts do.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas266 {
        get {
            return _grdDadosFaltas266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _grdDadosFaltas266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras266 {
        get {
            return _grdDadosExtras266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _grdDadosExtras266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloTexto266 {
        get {
            return _RotuloTexto266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloTexto266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura266 {
        get {
            return _RotuloAssinatura266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloAssinatura266 = value;
        }
    }

    /// <summary>
    /// pnlRodapeTotais266 is a plain panel store with no lock-dependent side effects beyond the
    /// assignment.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais266 {
        get {
            return _pnlRodapeTotais266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _pnlRodapeTotais266 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado266 {
        get {
            return _pnlNumeroEmpregado266;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _pnlNumeroEmpregado266 = value;
        }
    }

    /// <summary>
    /// Begins the suffix-267 block. Its members follow the same order as the 265 and 266 blocks
    /// down to pnlRodapeTotais267.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho267 {
        get {
            return _ImgCabecalho267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _ImgCabecalho267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa267 {
        get {
            return _lblNomeEmpresa267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNomeEmpresa267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblCronos267 {
        get {
            return _lblCronos267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblCronos267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblTitulo267 {
        get {
            return _lblTitulo267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblTitulo267 = value;
        }
    }

    /// <summary>
    /// RotuloEmpregado267 and lblNumeroEmpregado267 repeat the name-only pairing used in the
    /// earlier blocks.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado267 {
        get {
            return _RotuloEmpregado267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloEmpregado267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado267 {
        get {
            return _lblNumeroEmpregado267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNumeroEmpregado267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloSeparador267 {
        get {
            return _RotuloSeparador267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloSeparador267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNome267 {
        get {
            return _lblNome267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblNome267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto267 {
        get {
            return _RotuloCentroCusto267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloCentroCusto267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblCentroCusto267 {
        get {
            return _lblCentroCusto267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblCentroCusto267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloOficina267 {
        get {
            return _RotuloOficina267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloOficina267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblOficina267 {
        get {
            return _lblOficina267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblOficina267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao267 {
        get {
            return _RotuloAdmissao267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloAdmissao267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblAdmissao267 {
        get {
            return _lblAdmissao267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblAdmissao267 = value;
        }
    }

    /// <summary>
    /// Keeps grdDados267_RowDataBound attached to whichever grid this property holds, in the same
    /// way as the 265 and 266 grids.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados267 {
        get {
            return _grdDados267;
        }
        // The lock is on the same page instance as every other synchronized setter here, so this
        // assignment waits for any concurrent one on the same page.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            // The guard handles the first assignment, when the field holds no grid and removal
            // would fail.
            if ((_grdDados267 != null)) {
                // Delegate equality by target and method lets this new delegate remove the earlier
                // subscription.
                _grdDados267.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados267_RowDataBound);
            }
            // The value is stored between removal and addition, so at no point are two grids
            // subscribed through this property.
            _grdDados267 = value;
            // Only a non-null grid is subscribed. Example: assigning null after grid A leaves A
            // detached and no grid raising grdDados267_RowDataBound.
            if ((_grdDados267 != null)) {
                _grdDados267.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados267_RowDataBound);
            }
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas267 {
        get {
            return _RotuloHorasPrevistas267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasPrevistas267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas267 {
        get {
            return _lblHorasPrevistas267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasPrevistas267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas267 {
        get {
            return _RotuloHorasTrabalhadas267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasTrabalhadas267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas267 {
        get {
            return _lblHorasTrabalhadas267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasTrabalhadas267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo267 {
        get {
            return _RotuloHorasSaldo267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasSaldo267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo267 {
        get {
            return _lblHorasSaldo267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _lblHorasSaldo267 = value;
        }
    }

    /// <summary>
    /// Plain store, like the other Faltas grids: no RowDataBound handler follows this grid through
    /// its setter.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas267 {
        get {
            return _grdDadosFaltas267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _grdDadosFaltas267 = value;
        }
    }

    /// <summary>
    /// grdDadosExtras267 also only stores the reference.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras267 {
        get {
            return _grdDadosExtras267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _grdDadosExtras267 = value;
        }
    }

    /// <summary>
    /// RotuloTexto267 and RotuloAssinatura267 below keep the same plain label pattern as in the
    /// earlier blocks.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloTexto267 {
        get {
            return _RotuloTexto267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloTexto267 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura267 {
        get {
            return _RotuloAssinatura267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _RotuloAssinatura267 = value;
        }
    }

    /// <summary>
    /// pnlRodapeTotais267 is the last accessor in the class body. Its synchronized setter stores
    /// the panel and does nothing else.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais267 {
        get {
            return _pnlRodapeTotais267;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set {
            _pnlRodapeTotais267 = value;
        }
    }
}
