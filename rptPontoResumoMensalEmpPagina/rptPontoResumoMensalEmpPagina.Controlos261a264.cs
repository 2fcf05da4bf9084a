/*
 * Exposes the page's server controls for the report blocks numbered 261 to 264 as protected
 * virtual properties, each wrapping its own backing field. Reads return the field as it stands, so
 * a control that was never assigned reads as null. Every setter holds the page instance's lock for
 * the duration of the call. The three grdDados setters also move this page's RowDataBound handler
 * from the old grid to the new one, so through these setters each handler is attached to at most
 * one grid. The 262, 263 and 264 members follow the same order, which lets code for one block be
 * matched to another by changing the number.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Web.SessionState;
using System.Data.SqlClient;
using System.Security.Cryptography;

public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
{

    /// <summary>
    /// Panel numbered 261, the only member with that number here. It sits just before the 262
    /// block, in the same way that each later pnlNumeroEmpregado follows its own block's
    /// pnlRodapeTotais panel. Because it is protected virtual, a derived page can override it, and
    /// code that goes through the property then sees the override instead of the backing field.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado261
    {
        get
        {
            // The getter copies the field into a local and returns it, so each call reads the
            // field exactly once. Before any assignment it yields null, so callers that
            // dereference it must allow for that.
            System.Web.UI.WebControls.Panel _pnlNumeroEmpregado261r = this._pnlNumeroEmpregado261;
            // The getter takes no lock. A read that overlaps a synchronized set on another thread
            // returns either the old or the new reference, because reference reads are atomic, but
            // it never waits for the set to finish.
            return _pnlNumeroEmpregado261r;
        }
        // Synchronized on an instance accessor locks the page object itself while the set runs.
        // Two writers to any of these properties on the same page therefore run one after the
        // other, and they also contend with any lock(this) block on this page.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            // This is a plain store with no event wiring. Replacing the panel only changes what
            // later reads return; nothing is subscribed or unsubscribed.
            this._pnlNumeroEmpregado261 = value;
        }
    }
    /// <summary>
    /// The 262 block starts here with an Image control. Like every member of the block, get returns
    /// the current field value and set replaces it under the page lock.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho262
    {
        get
        {
            System.Web.UI.WebControls.Image _ImgCabecalho262r = this._ImgCabecalho262;
            return _ImgCabecalho262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._ImgCabecalho262 = value;
        }
    }
    /// <summary>
    /// Label in the 262 block. The property does no formatting, trimming or validation, so whatever
    /// text the label shows is entirely up to the code that reads this property and sets it.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa262
    {
        get
        {
            System.Web.UI.WebControls.Label _lblNomeEmpresa262r = this._lblNomeEmpresa262;
            return _lblNomeEmpresa262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblNomeEmpresa262 = value;
        }
    }
    /// <summary>
    /// lblCronos262 follows the same pattern: an unlocked read, a locked write, and no side effect
    /// beyond storing the reference.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblCronos262
    {
        get
        {
            System.Web.UI.WebControls.Label _lblCronos262r = this._lblCronos262;
            return _lblCronos262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblCronos262 = value;
        }
    }
    /// <summary>
    /// Label in the 262 block. Nothing in the accessor links it to the image or to the neighbouring
    /// labels; each property stands on its own.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblTitulo262
    {
        get
        {
            System.Web.UI.WebControls.Label _lblTitulo262r = this._lblTitulo262;
            return _lblTitulo262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblTitulo262 = value;
        }
    }
    /// <summary>
    /// From here, Rotulo and lbl members mostly come in adjacent pairs, for example
    /// RotuloCentroCusto262 with lblCentroCusto262. That pairing exists only in the order and the
    /// names; no property refers to its partner.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado262
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloEmpregado262r = this._RotuloEmpregado262;
            return _RotuloEmpregado262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloEmpregado262 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado262
    {
        get
        {
            System.Web.UI.WebControls.Label _lblNumeroEmpregado262r = this._lblNumeroEmpregado262;
            return _lblNumeroEmpregado262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblNumeroEmpregado262 = value;
        }
    }
    /// <summary>
    /// RotuloSeparador262 sits between lblNumeroEmpregado262 and lblNome262. Like the others, it is
    /// just a stored Label reference with no logic.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador262
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloSeparador262r = this._RotuloSeparador262;
            return _RotuloSeparador262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloSeparador262 = value;
        }
    }
    /// <summary>
    /// Label lblNome262. Assigning null here simply clears the field, and later reads return null
    /// until a new label is set.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNome262
    {
        get
        {
            System.Web.UI.WebControls.Label _lblNome262r = this._lblNome262;
            return _lblNome262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblNome262 = value;
        }
    }
    /// <summary>
    /// Rotulo half of the CentroCusto pair for 262. Its setter takes the same page lock as the lbl
    /// half, so the two cannot be written at the same moment by two threads on one page.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto262
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloCentroCusto262r = this._RotuloCentroCusto262;
            return _RotuloCentroCusto262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloCentroCusto262 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto262
    {
        get
        {
            System.Web.UI.WebControls.Label _lblCentroCusto262r = this._lblCentroCusto262;
            return _lblCentroCusto262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblCentroCusto262 = value;
        }
    }
    /// <summary>
    /// Rotulo/lbl pair for Oficina in block 262. Both are plain stores.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloOficina262
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloOficina262r = this._RotuloOficina262;
            return _RotuloOficina262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloOficina262 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblOficina262
    {
        get
        {
            System.Web.UI.WebControls.Label _lblOficina262r = this._lblOficina262;
            return _lblOficina262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblOficina262 = value;
        }
    }
    /// <summary>
    /// Rotulo half of the Admissao pair. It is the last label before grdDados262 in this block's
    /// order.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao262
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloAdmissao262r = this._RotuloAdmissao262;
            return _RotuloAdmissao262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloAdmissao262 = value;
        }
    }
    /// <summary>
    /// lblAdmissao262 is stored without side effects. The next member is the first in this block
    /// whose setter does more than assign.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblAdmissao262
    {
        get
        {
            System.Web.UI.WebControls.Label _lblAdmissao262r = this._lblAdmissao262;
            return _lblAdmissao262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblAdmissao262 = value;
        }
    }
    /// <summary>
    /// grdDados262 is the only GridView in the 262 block whose setter wires an event.
    /// grdDadosFaltas262 and grdDadosExtras262 only store the reference, so through these
    /// properties only this grid's rows reach grdDados262_RowDataBound.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados262
    {
        get
        {
            System.Web.UI.WebControls.GridView _grdDados262r = this._grdDados262;
            return _grdDados262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            // Detach from the outgoing grid first. Without this, swapping grids would leave the
            // old grid still raising grdDados262_RowDataBound. Re-assigning the same grid would
            // also subscribe it twice, so every row bound would run the handler twice.
            if ((this._grdDados262 != null))
            {
                // Removal works with a newly created delegate because delegate equality compares
                // the target object and the method. This one therefore matches the delegate added
                // earlier for the same page and handler.
                this._grdDados262.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados262_RowDataBound);
            }
            // Store the new reference between the two null checks. Passing null leaves the field
            // null, with the old grid already detached.
            this._grdDados262 = value;
            // Trace: setting grid A subscribes A once. Setting grid B then unsubscribes A and
            // subscribes B, so A has no handler and B has one. Setting null then unsubscribes B
            // and attaches nothing.
            if ((this._grdDados262 != null))
            {
                // Subscribe this page's handler to the new grid. From here, each RowDataBound the
                // grid raises while it binds its rows invokes grdDados262_RowDataBound on this
                // page.
                this._grdDados262.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados262_RowDataBound);
            }
        }
    }
    /// <summary>
    /// The hour figures use the same Rotulo/lbl pairing: HorasPrevistas, then HorasTrabalhadas,
    /// then HorasSaldo. Each one is an independent Label property.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas262
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloHorasPrevistas262r = this._RotuloHorasPrevistas262;
            return _RotuloHorasPrevistas262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloHorasPrevistas262 = value;
        }
    }
    /// <summary>
    /// lblHorasPrevistas262 holds only the control reference. Any value it shows is set by whoever
    /// reads the property.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas262
    {
        get
        {
            System.Web.UI.WebControls.Label _lblHorasPrevistas262r = this._lblHorasPrevistas262;
            return _lblHorasPrevistas262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblHorasPrevistas262 = value;
        }
    }
    /// <summary>
    /// Rotulo member for HorasTrabalhadas in block 262, with the standard locked setter.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas262
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloHorasTrabalhadas262r = this._RotuloHorasTrabalhadas262;
            return _RotuloHorasTrabalhadas262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloHorasTrabalhadas262 = value;
        }
    }
    /// <summary>
    /// lbl member for HorasTrabalhadas. Reads may return null if no label has been assigned yet.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas262
    {
        get
        {
            System.Web.UI.WebControls.Label _lblHorasTrabalhadas262r = this._lblHorasTrabalhadas262;
            return _lblHorasTrabalhadas262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblHorasTrabalhadas262 = value;
        }
    }
    /// <summary>
    /// Rotulo member for HorasSaldo, the last hour pair in the 262 block.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo262
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloHorasSaldo262r = this._RotuloHorasSaldo262;
            return _RotuloHorasSaldo262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloHorasSaldo262 = value;
        }
    }
    /// <summary>
    /// lblHorasSaldo262 closes the label group that sits between grdDados262 and grdDadosFaltas262.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo262
    {
        get
        {
            System.Web.UI.WebControls.Label _lblHorasSaldo262r = this._lblHorasSaldo262;
            return _lblHorasSaldo262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblHorasSaldo262 = value;
        }
    }
    /// <summary>
    /// This GridView setter does no event wiring. Assigning a grid here attaches nothing, so this
    /// property on its own gives the grid's rows no RowDataBound handling from this page.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas262
    {
        get
        {
            System.Web.UI.WebControls.GridView _grdDadosFaltas262r = this._grdDadosFaltas262;
            return _grdDadosFaltas262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._grdDadosFaltas262 = value;
        }
    }
    /// <summary>
    /// Like grdDadosFaltas262, this is a plain store. Replacing the grid moves no handler from the
    /// old grid to the new one, unlike grdDados262.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras262
    {
        get
        {
            System.Web.UI.WebControls.GridView _grdDadosExtras262r = this._grdDadosExtras262;
            return _grdDadosExtras262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._grdDadosExtras262 = value;
        }
    }
    /// <summary>
    /// Label RotuloTexto262, a plain locked store.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloTexto262
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloTexto262r = this._RotuloTexto262;
            return _RotuloTexto262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloTexto262 = value;
        }
    }
    /// <summary>
    /// RotuloAssinatura262 is the last Label of the 262 block before its two panels.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura262
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloAssinatura262r = this._RotuloAssinatura262;
            return _RotuloAssinatura262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloAssinatura262 = value;
        }
    }
    /// <summary>
    /// Panel pnlRodapeTotais262. Storing a new panel neither removes the old one from the page nor
    /// adds the new one; it only changes the reference this property returns.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais262
    {
        get
        {
            System.Web.UI.WebControls.Panel _pnlRodapeTotais262r = this._pnlRodapeTotais262;
            return _pnlRodapeTotais262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._pnlRodapeTotais262 = value;
        }
    }
    /// <summary>
    /// pnlNumeroEmpregado262 follows the footer panel of its own block. This matches
    /// pnlNumeroEmpregado261 standing before ImgCabecalho262.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado262
    {
        get
        {
            System.Web.UI.WebControls.Panel _pnlNumeroEmpregado262r = this._pnlNumeroEmpregado262;
            return _pnlNumeroEmpregado262r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._pnlNumeroEmpregado262 = value;
        }
    }
    /// <summary>
    /// The 263 block starts here and repeats the 262 members in the same order. Each member has its
    /// own 263 field, so setting a 263 control never touches the 262 one with the same stem.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho263
    {
        get
        {
            System.Web.UI.WebControls.Image _ImgCabecalho263r = this._ImgCabecalho263;
            return _ImgCabecalho263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._ImgCabecalho263 = value;
        }
    }
    /// <summary>
    /// Label lblNomeEmpresa263, with the same unlocked get and Synchronized set as its 262
    /// counterpart.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa263
    {
        get
        {
            System.Web.UI.WebControls.Label _lblNomeEmpresa263r = this._lblNomeEmpresa263;
            return _lblNomeEmpresa263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblNomeEmpresa263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblCronos263
    {
        get
        {
            System.Web.UI.WebControls.Label _lblCronos263r = this._lblCronos263;
            return _lblCronos263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblCronos263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblTitulo263
    {
        get
        {
            System.Web.UI.WebControls.Label _lblTitulo263r = this._lblTitulo263;
            return _lblTitulo263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblTitulo263 = value;
        }
    }
    /// <summary>
    /// Rotulo/lbl pairs restart here for block 263, starting with RotuloEmpregado263 next to
    /// lblNumeroEmpregado263.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado263
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloEmpregado263r = this._RotuloEmpregado263;
            return _RotuloEmpregado263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloEmpregado263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado263
    {
        get
        {
            System.Web.UI.WebControls.Label _lblNumeroEmpregado263r = this._lblNumeroEmpregado263;
            return _lblNumeroEmpregado263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblNumeroEmpregado263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador263
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloSeparador263r = this._RotuloSeparador263;
            return _RotuloSeparador263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloSeparador263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblNome263
    {
        get
        {
            System.Web.UI.WebControls.Label _lblNome263r = this._lblNome263;
            return _lblNome263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblNome263 = value;
        }
    }
    /// <summary>
    /// Rotulo half of the CentroCusto pair for 263. It is stored independently of
    /// lblCentroCusto263.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto263
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloCentroCusto263r = this._RotuloCentroCusto263;
            return _RotuloCentroCusto263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloCentroCusto263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto263
    {
        get
        {
            System.Web.UI.WebControls.Label _lblCentroCusto263r = this._lblCentroCusto263;
            return _lblCentroCusto263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblCentroCusto263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloOficina263
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloOficina263r = this._RotuloOficina263;
            return _RotuloOficina263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloOficina263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblOficina263
    {
        get
        {
            System.Web.UI.WebControls.Label _lblOficina263r = this._lblOficina263;
            return _lblOficina263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblOficina263 = value;
        }
    }
    /// <summary>
    /// RotuloAdmissao263 is the last Rotulo label before grdDados263.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao263
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloAdmissao263r = this._RotuloAdmissao263;
            return _RotuloAdmissao263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloAdmissao263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblAdmissao263
    {
        get
        {
            System.Web.UI.WebControls.Label _lblAdmissao263r = this._lblAdmissao263;
            return _lblAdmissao263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblAdmissao263 = value;
        }
    }
    /// <summary>
    /// grdDados263 wires grdDados263_RowDataBound, a separate handler from the 262 one. When this
    /// setter is copied for another block, the field and the handler name must both change
    /// together, or one block's handler ends up on another block's grid.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados263
    {
        get
        {
            System.Web.UI.WebControls.GridView _grdDados263r = this._grdDados263;
            return _grdDados263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            // If a grid is already stored, remove this page's 263 handler from it, so that at most
            // one grid carries it through this setter.
            if ((this._grdDados263 != null))
            {
                // The delegate built here compares equal to the one added when that grid was
                // assigned, so the removal takes effect.
                this._grdDados263.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados263_RowDataBound);
            }
            // The new reference, or null, becomes the field value while the page lock is still
            // held.
            this._grdDados263 = value;
            // Subscribing is skipped only for null, which leaves the property cleared and
            // detached.
            if ((this._grdDados263 != null))
            {
                // Re-assigning the same grid runs the remove and then this add, so it still ends
                // up with a single subscription instead of two.
                this._grdDados263.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados263_RowDataBound);
            }
        }
    }
    /// <summary>
    /// HorasPrevistas pair for block 263. These labels are plain stores, like the 262 hour labels.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas263
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloHorasPrevistas263r = this._RotuloHorasPrevistas263;
            return _RotuloHorasPrevistas263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloHorasPrevistas263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas263
    {
        get
        {
            System.Web.UI.WebControls.Label _lblHorasPrevistas263r = this._lblHorasPrevistas263;
            return _lblHorasPrevistas263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblHorasPrevistas263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas263
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloHorasTrabalhadas263r = this._RotuloHorasTrabalhadas263;
            return _RotuloHorasTrabalhadas263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloHorasTrabalhadas263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas263
    {
        get
        {
            System.Web.UI.WebControls.Label _lblHorasTrabalhadas263r = this._lblHorasTrabalhadas263;
            return _lblHorasTrabalhadas263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblHorasTrabalhadas263 = value;
        }
    }
    /// <summary>
    /// Rotulo member for HorasSaldo in block 263.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo263
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloHorasSaldo263r = this._RotuloHorasSaldo263;
            return _RotuloHorasSaldo263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloHorasSaldo263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo263
    {
        get
        {
            System.Web.UI.WebControls.Label _lblHorasSaldo263r = this._lblHorasSaldo263;
            return _lblHorasSaldo263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblHorasSaldo263 = value;
        }
    }
    /// <summary>
    /// grdDadosFaltas263 only stores the reference; no handler is moved when it is replaced.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas263
    {
        get
        {
            System.Web.UI.WebControls.GridView _grdDadosFaltas263r = this._grdDadosFaltas263;
            return _grdDadosFaltas263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._grdDadosFaltas263 = value;
        }
    }
    /// <summary>
    /// grdDadosExtras263 is likewise unwired, so of the three 263 grids only grdDados263 gets a
    /// RowDataBound handler from these setters.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras263
    {
        get
        {
            System.Web.UI.WebControls.GridView _grdDadosExtras263r = this._grdDadosExtras263;
            return _grdDadosExtras263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._grdDadosExtras263 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloTexto263
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloTexto263r = this._RotuloTexto263;
            return _RotuloTexto263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloTexto263 = value;
        }
    }
    /// <summary>
    /// RotuloAssinatura263 is the last Label of block 263.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura263
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloAssinatura263r = this._RotuloAssinatura263;
            return _RotuloAssinatura263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloAssinatura263 = value;
        }
    }
    /// <summary>
    /// Footer panel for 263. Storing it has no effect on the page's control tree.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais263
    {
        get
        {
            System.Web.UI.WebControls.Panel _pnlRodapeTotais263r = this._pnlRodapeTotais263;
            return _pnlRodapeTotais263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._pnlRodapeTotais263 = value;
        }
    }
    /// <summary>
    /// pnlNumeroEmpregado263 sits after its block's footer panel, as pnlNumeroEmpregado262 does.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado263
    {
        get
        {
            System.Web.UI.WebControls.Panel _pnlNumeroEmpregado263r = this._pnlNumeroEmpregado263;
            return _pnlNumeroEmpregado263r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._pnlNumeroEmpregado263 = value;
        }
    }
    /// <summary>
    /// The 264 block starts here with the same member order as 262 and 263. It runs through to
    /// pnlRodapeTotais264, the last property in the class part shown here.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho264
    {
        get
        {
            System.Web.UI.WebControls.Image _ImgCabecalho264r = this._ImgCabecalho264;
            return _ImgCabecalho264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._ImgCabecalho264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa264
    {
        get
        {
            System.Web.UI.WebControls.Label _lblNomeEmpresa264r = this._lblNomeEmpresa264;
            return _lblNomeEmpresa264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblNomeEmpresa264 = value;
        }
    }
    /// <summary>
    /// lblCronos264 is read without a lock and written under the page lock.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblCronos264
    {
        get
        {
            System.Web.UI.WebControls.Label _lblCronos264r = this._lblCronos264;
            return _lblCronos264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblCronos264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblTitulo264
    {
        get
        {
            System.Web.UI.WebControls.Label _lblTitulo264r = this._lblTitulo264;
            return _lblTitulo264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblTitulo264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado264
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloEmpregado264r = this._RotuloEmpregado264;
            return _RotuloEmpregado264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloEmpregado264 = value;
        }
    }
    /// <summary>
    /// lblNumeroEmpregado264 is paired by position with RotuloEmpregado264 above it.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado264
    {
        get
        {
            System.Web.UI.WebControls.Label _lblNumeroEmpregado264r = this._lblNumeroEmpregado264;
            return _lblNumeroEmpregado264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblNumeroEmpregado264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador264
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloSeparador264r = this._RotuloSeparador264;
            return _RotuloSeparador264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloSeparador264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblNome264
    {
        get
        {
            System.Web.UI.WebControls.Label _lblNome264r = this._lblNome264;
            return _lblNome264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblNome264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto264
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloCentroCusto264r = this._RotuloCentroCusto264;
            return _RotuloCentroCusto264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloCentroCusto264 = value;
        }
    }
    /// <summary>
    /// lbl half of the CentroCusto pair for 264, a plain store.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto264
    {
        get
        {
            System.Web.UI.WebControls.Label _lblCentroCusto264r = this._lblCentroCusto264;
            return _lblCentroCusto264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblCentroCusto264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloOficina264
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloOficina264r = this._RotuloOficina264;
            return _RotuloOficina264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloOficina264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblOficina264
    {
        get
        {
            System.Web.UI.WebControls.Label _lblOficina264r = this._lblOficina264;
            return _lblOficina264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblOficina264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao264
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloAdmissao264r = this._RotuloAdmissao264;
            return _RotuloAdmissao264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloAdmissao264 = value;
        }
    }
    /// <summary>
    /// lblAdmissao264 is the last plain label before the wired grid of block 264.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblAdmissao264
    {
        get
        {
            System.Web.UI.WebControls.Label _lblAdmissao264r = this._lblAdmissao264;
            return _lblAdmissao264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblAdmissao264 = value;
        }
    }
    /// <summary>
    /// grdDados264 moves grdDados264_RowDataBound between grids on assignment, using the same three
    /// steps as the 262 and 263 grids.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados264
    {
        get
        {
            System.Web.UI.WebControls.GridView _grdDados264r = this._grdDados264;
            return _grdDados264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            // Unsubscribe from the previous grid before replacing it. Otherwise the previous grid
            // would go on calling the 264 handler after being swapped out.
            if ((this._grdDados264 != null))
            {
                // The newly built delegate matches the earlier subscription because it has the
                // same target and method.
                this._grdDados264.RowDataBound -= new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados264_RowDataBound);
            }
            // Between detach and attach, the field already holds the new value. Both steps run
            // under the page lock, so no other synchronized setter on this page sees the state in
            // between.
            this._grdDados264 = value;
            // A null value ends the setter here, leaving no grid subscribed through this property.
            if ((this._grdDados264 != null))
            {
                // Attach the 264 handler to the newly stored grid, so its row binding reaches
                // grdDados264_RowDataBound.
                this._grdDados264.RowDataBound += new System.Web.UI.WebControls.GridViewRowEventHandler(this.grdDados264_RowDataBound);
            }
        }
    }
    /// <summary>
    /// HorasPrevistas pair for block 264, plain Label stores.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas264
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloHorasPrevistas264r = this._RotuloHorasPrevistas264;
            return _RotuloHorasPrevistas264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloHorasPrevistas264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas264
    {
        get
        {
            System.Web.UI.WebControls.Label _lblHorasPrevistas264r = this._lblHorasPrevistas264;
            return _lblHorasPrevistas264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblHorasPrevistas264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas264
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloHorasTrabalhadas264r = this._RotuloHorasTrabalhadas264;
            return _RotuloHorasTrabalhadas264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloHorasTrabalhadas264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas264
    {
        get
        {
            System.Web.UI.WebControls.Label _lblHorasTrabalhadas264r = this._lblHorasTrabalhadas264;
            return _lblHorasTrabalhadas264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblHorasTrabalhadas264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo264
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloHorasSaldo264r = this._RotuloHorasSaldo264;
            return _RotuloHorasSaldo264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloHorasSaldo264 = value;
        }
    }
    /// <summary>
    /// lblHorasSaldo264 closes the hour labels of block 264.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo264
    {
        get
        {
            System.Web.UI.WebControls.Label _lblHorasSaldo264r = this._lblHorasSaldo264;
            return _lblHorasSaldo264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._lblHorasSaldo264 = value;
        }
    }
    /// <summary>
    /// grdDadosFaltas264 has no event wiring; replacing it leaves any handlers on the old grid
    /// untouched.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas264
    {
        get
        {
            System.Web.UI.WebControls.GridView _grdDadosFaltas264r = this._grdDadosFaltas264;
            return _grdDadosFaltas264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._grdDadosFaltas264 = value;
        }
    }
    /// <summary>
    /// grdDadosExtras264 is unwired, like the Faltas grid of this block.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras264
    {
        get
        {
            System.Web.UI.WebControls.GridView _grdDadosExtras264r = this._grdDadosExtras264;
            return _grdDadosExtras264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._grdDadosExtras264 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloTexto264
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloTexto264r = this._RotuloTexto264;
            return _RotuloTexto264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloTexto264 = value;
        }
    }
    /// <summary>
    /// RotuloAssinatura264 is the last Label in this part of the class.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura264
    {
        get
        {
            System.Web.UI.WebControls.Label _RotuloAssinatura264r = this._RotuloAssinatura264;
            return _RotuloAssinatura264r;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RotuloAssinatura264 = value;
        }
    }
    /// <summary>
    /// Footer panel for block 264. Its setter follows the shared pattern: it takes the page lock
    /// and stores the reference with no other effect.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais264
    {
        get
        {
            // As with every getter here, this reads the field once with no lock and returns null
            // until a panel has been assigned.
            System.Web.UI.WebControls.Panel _pnlRodapeTotais264r = this._pnlRodapeTotais264;
            return _pnlRodapeTotais264r;
        }
        // Setting this panel under the page lock serializes it with every other Synchronized
        // setter on the same page instance.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._pnlRodapeTotais264 = value;
        }
    }
}
