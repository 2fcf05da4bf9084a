/*
 * Exposes the server controls of several repeated report page blocks as protected virtual
 * properties, each backed by a private field and told apart by its numeric suffix. The 286, 287
 * and 288 groups repeat the same set of controls: a header image, company and title labels, paired
 * caption and value labels for the employee details and the hour totals, a main grid, absences and
 * extras grids, text and signature labels, and a footer totals panel. Every setter carries
 * MethodImplOptions.Synchronized, so it runs holding the instance lock, while no getter takes that
 * lock. Only the grdDados setters do more than store the value: they move the RowDataBound
 * subscription from the old grid to the new one.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Drawing;
using System.Data.OleDb;
using System.Runtime.CompilerServices;


public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page
{
    /// <summary>
    /// Only the employee number panel of the 285 block appears here; it has the same shape as the
    /// pnlNumeroEmpregado panels that close the 286 and 287 groups.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado285 {
        get {
            // The getter takes no lock, so a read running alongside a setter on another thread is
            // not blocked by it.
            return _pnlNumeroEmpregado285;
        }
        // Synchronized on an instance member locks on this page object for the whole setter, so
        // setters on the same page run one at a time. The same lock is taken by every other setter
        // in the class.
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            // A plain store with no event wiring; assigning null simply clears the reference, and
            // later reads return null.
            _pnlNumeroEmpregado285 = value;
        }
    }

    /// <summary>
    /// Start of the 286 block. The controls are listed in page order, from the header down to the
    /// signature area and footer panel, and the 287 and 288 blocks repeat that order.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho286 {
        get {
            return _ImgCabecalho286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _ImgCabecalho286 = value;
        }
    }

    /// <summary>
    /// Value label for the company name in the block header; like the other plain labels, its
    /// setter only stores the reference.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa286 {
        get {
            return _lblNomeEmpresa286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblNomeEmpresa286 = value;
        }
    }

    /// <summary>
    /// The lblCronos286 label sits in the header next to the company name and title labels; the
    /// name is used as it stands.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblCronos286 {
        get {
            return _lblCronos286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblCronos286 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblTitulo286 {
        get {
            return _lblTitulo286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblTitulo286 = value;
        }
    }

    /// <summary>
    /// The Rotulo properties hold caption labels, and each is followed by the lbl property that
    /// holds its value, e.g. RotuloEmpregado286 pairs with lblNumeroEmpregado286.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado286 {
        get {
            return _RotuloEmpregado286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloEmpregado286 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado286 {
        get {
            return _lblNumeroEmpregado286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblNumeroEmpregado286 = value;
        }
    }

    /// <summary>
    /// Separator label placed between the employee number and lblNome286 in the identity line.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador286 {
        get {
            return _RotuloSeparador286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloSeparador286 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNome286 {
        get {
            return _lblNome286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblNome286 = value;
        }
    }

    /// <summary>
    /// Cost centre caption and value pair; the same caption-then-value pattern continues for
    /// Oficina and Admissao.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto286 {
        get {
            return _RotuloCentroCusto286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloCentroCusto286 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblCentroCusto286 {
        get {
            return _lblCentroCusto286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblCentroCusto286 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloOficina286 {
        get {
            return _RotuloOficina286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloOficina286 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblOficina286 {
        get {
            return _lblOficina286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblOficina286 = value;
        }
    }

    /// <summary>
    /// Admission caption and value pair, the last of the employee identity fields before the main
    /// grid.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao286 {
        get {
            return _RotuloAdmissao286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloAdmissao286 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblAdmissao286 {
        get {
            return _lblAdmissao286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblAdmissao286 = value;
        }
    }

    /// <summary>
    /// Main data grid of the 286 block. Unlike the other grids, its setter keeps
    /// grdDados286_RowDataBound attached to whichever GridView is currently assigned, so row
    /// binding on that grid always runs that handler.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados286 {
        get {
            return _grdDados286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            // The old grid is detached first. Without this, replacing grid A with grid B would
            // leave A still calling the handler for its rows, so both grids would drive it.
            if (_grdDados286 != null) {
                // Removal works with a fresh delegate because delegate equality compares target
                // and method, so this matches the one added earlier. If the handler was never
                // attached, -= does nothing.
                _grdDados286.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(grdDados286_RowDataBound);
            }
            // The new value is stored between the detach and attach steps, so both null checks
            // test the right instance: the first tests the outgoing grid, the second the incoming
            // one.
            _grdDados286 = value;
            // Null guard: assigning null only detaches the old grid and leaves nothing subscribed.
            // Reassigning the same grid detaches and then re-adds, so it ends with exactly one
            // subscription, not two.
            if (_grdDados286 != null) {
                _grdDados286.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(grdDados286_RowDataBound);
            }
        }
    }

    /// <summary>
    /// Hour totals in caption and value pairs: planned hours, worked hours and balance, in that
    /// order. The values are stored only; nothing here computes or formats them.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas286 {
        get {
            return _RotuloHorasPrevistas286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasPrevistas286 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas286 {
        get {
            return _lblHorasPrevistas286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblHorasPrevistas286 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas286 {
        get {
            return _RotuloHorasTrabalhadas286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasTrabalhadas286 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas286 {
        get {
            return _lblHorasTrabalhadas286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblHorasTrabalhadas286 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo286 {
        get {
            return _RotuloHorasSaldo286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasSaldo286 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo286 {
        get {
            return _lblHorasSaldo286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblHorasSaldo286 = value;
        }
    }

    /// <summary>
    /// The absences grid of the 286 block; its setter wires no events, so any RowDataBound handling
    /// for it would have to be attached elsewhere.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas286 {
        get {
            return _grdDadosFaltas286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _grdDadosFaltas286 = value;
        }
    }

    /// <summary>
    /// The extras grid; like the absences grid, it is a plain stored reference with no handler
    /// management.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras286 {
        get {
            return _grdDadosExtras286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _grdDadosExtras286 = value;
        }
    }

    /// <summary>
    /// Free text label placed after the grids; the signature label follows it.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloTexto286 {
        get {
            return _RotuloTexto286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloTexto286 = value;
        }
    }

    /// <summary>
    /// Signature caption label near the end of the 286 block.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura286 {
        get {
            return _RotuloAssinatura286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloAssinatura286 = value;
        }
    }

    /// <summary>
    /// Footer panel that groups the totals for the 286 block.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais286 {
        get {
            return _pnlRodapeTotais286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _pnlRodapeTotais286 = value;
        }
    }

    /// <summary>
    /// Employee number panel that closes the 286 block, the same control the 285 block ends with.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado286 {
        get {
            return _pnlNumeroEmpregado286;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _pnlNumeroEmpregado286 = value;
        }
    }

    /// <summary>
    /// Start of the 287 block. It has the same controls in the same order as 286, so any change to
    /// one block's layout has to be repeated here and in 288.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho287 {
        get {
            return _ImgCabecalho287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _ImgCabecalho287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa287 {
        get {
            return _lblNomeEmpresa287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblNomeEmpresa287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblCronos287 {
        get {
            return _lblCronos287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblCronos287 = value;
        }
    }

    /// <summary>
    /// Report title label for the 287 block header.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblTitulo287 {
        get {
            return _lblTitulo287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblTitulo287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado287 {
        get {
            return _RotuloEmpregado287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloEmpregado287 = value;
        }
    }

    /// <summary>
    /// Employee number value shown beside RotuloEmpregado287, with RotuloSeparador287 then leading
    /// into the name.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado287 {
        get {
            return _lblNumeroEmpregado287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblNumeroEmpregado287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloSeparador287 {
        get {
            return _RotuloSeparador287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloSeparador287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNome287 {
        get {
            return _lblNome287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblNome287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto287 {
        get {
            return _RotuloCentroCusto287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloCentroCusto287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblCentroCusto287 {
        get {
            return _lblCentroCusto287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblCentroCusto287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloOficina287 {
        get {
            return _RotuloOficina287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloOficina287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblOficina287 {
        get {
            return _lblOficina287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblOficina287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao287 {
        get {
            return _RotuloAdmissao287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloAdmissao287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblAdmissao287 {
        get {
            return _lblAdmissao287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblAdmissao287 = value;
        }
    }

    /// <summary>
    /// Main grid of the 287 block. Its setter works like grdDados286 but attaches
    /// grdDados287_RowDataBound, so each block's rows go to that block's own handler.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados287 {
        get {
            return _grdDados287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            // Detaching before replacing stops the outgoing 287 grid from still raising rows into
            // the handler after a new grid is assigned.
            if (_grdDados287 != null) {
                _grdDados287.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(grdDados287_RowDataBound);
            }
            _grdDados287 = value;
            // Only a non-null grid gets the subscription; assigning null leaves the block's main
            // grid with no handler and the property returning null.
            if (_grdDados287 != null) {
                _grdDados287.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(grdDados287_RowDataBound);
            }
        }
    }

    /// <summary>
    /// Planned, worked and balance hour labels for the 287 block, in the same caption-then-value
    /// layout as the 286 block.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas287 {
        get {
            return _RotuloHorasPrevistas287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasPrevistas287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas287 {
        get {
            return _lblHorasPrevistas287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblHorasPrevistas287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas287 {
        get {
            return _RotuloHorasTrabalhadas287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasTrabalhadas287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas287 {
        get {
            return _lblHorasTrabalhadas287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblHorasTrabalhadas287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo287 {
        get {
            return _RotuloHorasSaldo287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasSaldo287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo287 {
        get {
            return _lblHorasSaldo287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblHorasSaldo287 = value;
        }
    }

    /// <summary>
    /// Absences and extras grids of the 287 block have plain setters, like their 286 counterparts.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas287 {
        get {
            return _grdDadosFaltas287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _grdDadosFaltas287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras287 {
        get {
            return _grdDadosExtras287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _grdDadosExtras287 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloTexto287 {
        get {
            return _RotuloTexto287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloTexto287 = value;
        }
    }

    /// <summary>
    /// Signature caption label of the 287 block, placed after the free text label.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura287 {
        get {
            return _RotuloAssinatura287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloAssinatura287 = value;
        }
    }

    /// <summary>
    /// Footer totals panel of the 287 block.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais287 {
        get {
            return _pnlRodapeTotais287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _pnlRodapeTotais287 = value;
        }
    }

    /// <summary>
    /// Employee number panel that closes the 287 block.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado287 {
        get {
            return _pnlNumeroEmpregado287;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _pnlNumeroEmpregado287 = value;
        }
    }

    /// <summary>
    /// Start of the 288 block, again in the same order as 286 and 287. This group ends at its
    /// footer totals panel.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho288 {
        get {
            return _ImgCabecalho288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _ImgCabecalho288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa288 {
        get {
            return _lblNomeEmpresa288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblNomeEmpresa288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblCronos288 {
        get {
            return _lblCronos288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblCronos288 = value;
        }
    }

    /// <summary>
    /// Report title label for the 288 block header.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblTitulo288 {
        get {
            return _lblTitulo288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblTitulo288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado288 {
        get {
            return _RotuloEmpregado288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloEmpregado288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado288 {
        get {
            return _lblNumeroEmpregado288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblNumeroEmpregado288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloSeparador288 {
        get {
            return _RotuloSeparador288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloSeparador288 = value;
        }
    }

    /// <summary>
    /// Name value label for the employee in the 288 block, placed after the separator label.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNome288 {
        get {
            return _lblNome288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblNome288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto288 {
        get {
            return _RotuloCentroCusto288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloCentroCusto288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblCentroCusto288 {
        get {
            return _lblCentroCusto288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblCentroCusto288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloOficina288 {
        get {
            return _RotuloOficina288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloOficina288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblOficina288 {
        get {
            return _lblOficina288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblOficina288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao288 {
        get {
            return _RotuloAdmissao288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloAdmissao288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblAdmissao288 {
        get {
            return _lblAdmissao288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblAdmissao288 = value;
        }
    }

    /// <summary>
    /// Main grid of the 288 block. Its setter keeps grdDados288_RowDataBound attached only to the
    /// grid currently stored.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados288 {
        get {
            return _grdDados288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            // Unsubscribes the previous 288 grid before the field is overwritten; after the
            // overwrite, that instance can no longer be reached through the field to detach it.
            if (_grdDados288 != null) {
                _grdDados288.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(grdDados288_RowDataBound);
            }
            _grdDados288 = value;
            // Attaches the handler to the new grid. Setting grid X, then Y, then X again leaves X
            // with one subscription and Y with none.
            if (_grdDados288 != null) {
                _grdDados288.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(grdDados288_RowDataBound);
            }
        }
    }

    /// <summary>
    /// Hour total caption and value labels of the 288 block, matching the layout of the earlier
    /// blocks.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas288 {
        get {
            return _RotuloHorasPrevistas288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasPrevistas288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas288 {
        get {
            return _lblHorasPrevistas288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblHorasPrevistas288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas288 {
        get {
            return _RotuloHorasTrabalhadas288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasTrabalhadas288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas288 {
        get {
            return _lblHorasTrabalhadas288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblHorasTrabalhadas288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo288 {
        get {
            return _RotuloHorasSaldo288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloHorasSaldo288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo288 {
        get {
            return _lblHorasSaldo288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _lblHorasSaldo288 = value;
        }
    }

    /// <summary>
    /// Absences grid of the 288 block; no event wiring in its setter.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas288 {
        get {
            return _grdDadosFaltas288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _grdDadosFaltas288 = value;
        }
    }

    /// <summary>
    /// Extras grid of the 288 block, also stored without handler management.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras288 {
        get {
            return _grdDadosExtras288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _grdDadosExtras288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloTexto288 {
        get {
            return _RotuloTexto288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloTexto288 = value;
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura288 {
        get {
            return _RotuloAssinatura288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _RotuloAssinatura288 = value;
        }
    }

    /// <summary>
    /// Footer totals panel of the 288 block and the last control exposed in the class. Like every
    /// other setter here, its setter runs under the instance lock.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais288 {
        get {
            return _pnlRodapeTotais288;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set {
            _pnlRodapeTotais288 = value;
        }
    }
}
