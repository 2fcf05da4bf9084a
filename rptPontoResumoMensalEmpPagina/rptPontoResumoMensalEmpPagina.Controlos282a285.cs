/*
 * Holds the typed accessors for the web controls of a report page: panels, header images, labels
 * and grid views. They come in groups sharing a numeric suffix: full groups for 283, 284 and 285,
 * plus a lone panel suffixed 282. Each property reads and writes a backing field named like it
 * with a leading underscore, and is protected virtual, so a derived page class can override either
 * accessor. Every setter is marked Synchronized, so it locks the page instance while it runs,
 * while no getter takes a lock. The three grdDados setters also move the grid's RowDataBound
 * subscription to the page's matching handler, so row handling follows whichever grid object is
 * currently assigned.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Runtime.CompilerServices;
using System.Data.SqlClient;

public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
{
    /// <summary>
    /// This is the only accessor with the 282 suffix. Like every getter here, it returns whatever
    /// the backing field holds, with no lock and no null check, so callers must handle a null panel
    /// themselves.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado282
    {
        get { return _pnlNumeroEmpregado282; }
        // On an instance member, MethodImplOptions.Synchronized locks the page object itself for
        // the whole setter. Every setter in this class takes that same lock, so two threads
        // assigning controls on one page instance run one after another. A getter called at the
        // same moment does not wait for the lock.
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _pnlNumeroEmpregado282 = value; }
    }

    /// <summary>
    /// The 283 group starts here. The image, company-name, lblCronos and title labels come first,
    /// then Rotulo/lbl label pairs for Empregado, Separador, Nome, CentroCusto, Oficina and
    /// Admissao. The 284 and 285 groups repeat the same members in the same order.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho283
    {
        get { return _ImgCabecalho283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _ImgCabecalho283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa283
    {
        get { return _lblNomeEmpresa283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNomeEmpresa283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblCronos283
    {
        get { return _lblCronos283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblCronos283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblTitulo283
    {
        get { return _lblTitulo283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblTitulo283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado283
    {
        get { return _RotuloEmpregado283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloEmpregado283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado283
    {
        get { return _lblNumeroEmpregado283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNumeroEmpregado283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloSeparador283
    {
        get { return _RotuloSeparador283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloSeparador283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblNome283
    {
        get { return _lblNome283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNome283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto283
    {
        get { return _RotuloCentroCusto283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloCentroCusto283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblCentroCusto283
    {
        get { return _lblCentroCusto283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblCentroCusto283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloOficina283
    {
        get { return _RotuloOficina283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloOficina283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblOficina283
    {
        get { return _lblOficina283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblOficina283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao283
    {
        get { return _RotuloAdmissao283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloAdmissao283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblAdmissao283
    {
        get { return _lblAdmissao283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblAdmissao283 = value; }
    }

    /// <summary>
    /// This setter keeps an event subscription in step with the field. Replacing the grid object
    /// also changes which grid feeds rows into grdDados283_RowDataBound, which the plain label
    /// setters have no need to do.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados283
    {
        get { return _grdDados283; }
        // The unsubscribe, store and subscribe steps run under one lock. Another synchronized
        // setter on the same page cannot run in between and see the field changed while the
        // handler is still attached to the old grid.
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // This check matters on the first assignment. While the field is still null there is
            // no old grid to detach from, and reaching for its event would throw a
            // NullReferenceException.
            if (_grdDados283 != null)
            {
                // Detaching from the outgoing grid first stops it from still calling
                // grdDados283_RowDataBound after it is replaced. For example, setting grid A then
                // grid B leaves only B subscribed. Setting A twice detaches and reattaches,
                // leaving one subscription rather than two.
                _grdDados283.RowDataBound -= grdDados283_RowDataBound;
            }
            // The new value must be stored before the check below, because that check and the
            // subscription read the field, not the value argument.
            _grdDados283 = value;
            // Assigning null stops here with no subscription, so after the grid is cleared through
            // this property no grid raises rows into the handler.
            if (_grdDados283 != null)
            {
                // RowDataBound fires for each row the grid builds during data binding, header and
                // footer rows included. The handler must therefore check the row type if it only
                // means to touch data rows.
                _grdDados283.RowDataBound += grdDados283_RowDataBound;
            }
        }
    }

    /// <summary>
    /// The HorasPrevistas, HorasTrabalhadas and HorasSaldo Rotulo/lbl pairs are plain accessors.
    /// Whatever tie exists between those three values is kept by the code that fills them, not by
    /// these setters.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas283
    {
        get { return _RotuloHorasPrevistas283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasPrevistas283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas283
    {
        get { return _lblHorasPrevistas283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasPrevistas283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas283
    {
        get { return _RotuloHorasTrabalhadas283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasTrabalhadas283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas283
    {
        get { return _lblHorasTrabalhadas283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasTrabalhadas283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo283
    {
        get { return _RotuloHorasSaldo283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasSaldo283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo283
    {
        get { return _lblHorasSaldo283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasSaldo283 = value; }
    }

    /// <summary>
    /// grdDadosFaltas283 and grdDadosExtras283 have plain setters with no event wiring. Assigning a
    /// grid here attaches no page handler to its RowDataBound.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas283
    {
        get { return _grdDadosFaltas283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _grdDadosFaltas283 = value; }
    }

    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras283
    {
        get { return _grdDadosExtras283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _grdDadosExtras283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloTexto283
    {
        get { return _RotuloTexto283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloTexto283 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura283
    {
        get { return _RotuloAssinatura283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloAssinatura283 = value; }
    }

    /// <summary>
    /// pnlRodapeTotais283 is a plain panel accessor. Whether it is shown or hidden is up to
    /// whatever code sets its properties, not to this setter.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais283
    {
        get { return _pnlRodapeTotais283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _pnlRodapeTotais283 = value; }
    }

    /// <summary>
    /// pnlNumeroEmpregado283 closes the 283 group even though it relates by name to the
    /// employee-number labels above. The order of property declarations has no effect on where
    /// controls render, which the page markup decides.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado283
    {
        get { return _pnlNumeroEmpregado283; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _pnlNumeroEmpregado283 = value; }
    }

    /// <summary>
    /// The 284 group starts here and mirrors the 283 group member for member, ending with
    /// pnlNumeroEmpregado284.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho284
    {
        get { return _ImgCabecalho284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _ImgCabecalho284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa284
    {
        get { return _lblNomeEmpresa284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNomeEmpresa284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblCronos284
    {
        get { return _lblCronos284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblCronos284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblTitulo284
    {
        get { return _lblTitulo284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblTitulo284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado284
    {
        get { return _RotuloEmpregado284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloEmpregado284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado284
    {
        get { return _lblNumeroEmpregado284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNumeroEmpregado284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloSeparador284
    {
        get { return _RotuloSeparador284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloSeparador284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblNome284
    {
        get { return _lblNome284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNome284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto284
    {
        get { return _RotuloCentroCusto284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloCentroCusto284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblCentroCusto284
    {
        get { return _lblCentroCusto284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblCentroCusto284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloOficina284
    {
        get { return _RotuloOficina284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloOficina284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblOficina284
    {
        get { return _lblOficina284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblOficina284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao284
    {
        get { return _RotuloAdmissao284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloAdmissao284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblAdmissao284
    {
        get { return _lblAdmissao284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblAdmissao284 = value; }
    }

    /// <summary>
    /// This uses the same rewiring as grdDados283 but targets grdDados284_RowDataBound. Each of the
    /// three grdDados grids subscribes a differently named handler, so renaming one handler means
    /// updating only its own setter.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados284
    {
        get { return _grdDados284; }
        // The lock covers all three steps below, as in the other grid setters.
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // On the first assignment the field can still be null, and this check keeps the detach
            // from throwing.
            if (_grdDados284 != null)
            {
                // The detach has to happen before the overwrite. Once the field holds the new
                // grid, this setter can no longer reach the old one to unsubscribe it.
                _grdDados284.RowDataBound -= grdDados284_RowDataBound;
            }
            // The field must be updated first, because the following check and the subscription
            // read the field.
            _grdDados284 = value;
            if (_grdDados284 != null)
            {
                // This subscribes the incoming grid, so grdDados284_RowDataBound runs once per row
                // built when that grid is data bound.
                _grdDados284.RowDataBound += grdDados284_RowDataBound;
            }
        }
    }

    /// <summary>
    /// These hour-total label pairs for 284 follow the same plain pattern as those in the 283
    /// group.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas284
    {
        get { return _RotuloHorasPrevistas284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasPrevistas284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas284
    {
        get { return _lblHorasPrevistas284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasPrevistas284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas284
    {
        get { return _RotuloHorasTrabalhadas284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasTrabalhadas284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas284
    {
        get { return _lblHorasTrabalhadas284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasTrabalhadas284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo284
    {
        get { return _RotuloHorasSaldo284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasSaldo284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo284
    {
        get { return _lblHorasSaldo284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasSaldo284 = value; }
    }

    /// <summary>
    /// As in the 283 group, the Faltas and Extras grids get no RowDataBound wiring from their
    /// setters.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas284
    {
        get { return _grdDadosFaltas284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _grdDadosFaltas284 = value; }
    }

    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras284
    {
        get { return _grdDadosExtras284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _grdDadosExtras284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloTexto284
    {
        get { return _RotuloTexto284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloTexto284 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura284
    {
        get { return _RotuloAssinatura284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloAssinatura284 = value; }
    }

    /// <summary>
    /// pnlRodapeTotais284 is a plain accessor, the same as the footer panels of the other groups.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais284
    {
        get { return _pnlRodapeTotais284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _pnlRodapeTotais284 = value; }
    }

    /// <summary>
    /// pnlNumeroEmpregado284 is the last member of the 284 group, mirroring pnlNumeroEmpregado283.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado284
    {
        get { return _pnlNumeroEmpregado284; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _pnlNumeroEmpregado284 = value; }
    }

    /// <summary>
    /// The 285 group starts here with the same header, employee, grid and total controls as the 283
    /// and 284 groups. It ends with pnlRodapeTotais285, the last accessor declared in this file.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho285
    {
        get { return _ImgCabecalho285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _ImgCabecalho285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa285
    {
        get { return _lblNomeEmpresa285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNomeEmpresa285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblCronos285
    {
        get { return _lblCronos285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblCronos285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblTitulo285
    {
        get { return _lblTitulo285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblTitulo285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado285
    {
        get { return _RotuloEmpregado285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloEmpregado285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado285
    {
        get { return _lblNumeroEmpregado285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNumeroEmpregado285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloSeparador285
    {
        get { return _RotuloSeparador285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloSeparador285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblNome285
    {
        get { return _lblNome285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNome285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto285
    {
        get { return _RotuloCentroCusto285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloCentroCusto285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblCentroCusto285
    {
        get { return _lblCentroCusto285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblCentroCusto285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloOficina285
    {
        get { return _RotuloOficina285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloOficina285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblOficina285
    {
        get { return _lblOficina285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblOficina285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao285
    {
        get { return _RotuloAdmissao285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloAdmissao285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblAdmissao285
    {
        get { return _lblAdmissao285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblAdmissao285 = value; }
    }

    /// <summary>
    /// This is the third grid with event rewiring, bound to grdDados285_RowDataBound by the same
    /// detach, store and attach sequence.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados285
    {
        get { return _grdDados285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // This null check lets the first assignment pass without touching an event on a
            // missing grid.
            if (_grdDados285 != null)
            {
                // Unsubscribing here means a replaced grid, if it is bound again later, no longer
                // calls into this page's grdDados285_RowDataBound.
                _grdDados285.RowDataBound -= grdDados285_RowDataBound;
            }
            // The setter stores the new grid before testing it, so the test and the subscription
            // see the value just assigned.
            _grdDados285 = value;
            if (_grdDados285 != null)
            {
                // Only a non-null grid is subscribed. Assigning null leaves
                // grdDados285_RowDataBound with no grid feeding it.
                _grdDados285.RowDataBound += grdDados285_RowDataBound;
            }
        }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas285
    {
        get { return _RotuloHorasPrevistas285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasPrevistas285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas285
    {
        get { return _lblHorasPrevistas285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasPrevistas285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas285
    {
        get { return _RotuloHorasTrabalhadas285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasTrabalhadas285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas285
    {
        get { return _lblHorasTrabalhadas285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasTrabalhadas285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo285
    {
        get { return _RotuloHorasSaldo285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasSaldo285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo285
    {
        get { return _lblHorasSaldo285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasSaldo285 = value; }
    }

    /// <summary>
    /// grdDadosFaltas285 uses a plain setter. Any row handling for this grid has to be attached by
    /// code other than this property.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas285
    {
        get { return _grdDadosFaltas285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _grdDadosFaltas285 = value; }
    }

    /// <summary>
    /// grdDadosExtras285 likewise sets only its field, and the only lock taken is the one every
    /// Synchronized setter uses.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras285
    {
        get { return _grdDadosExtras285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _grdDadosExtras285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloTexto285
    {
        get { return _RotuloTexto285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloTexto285 = value; }
    }

    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura285
    {
        get { return _RotuloAssinatura285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloAssinatura285 = value; }
    }

    /// <summary>
    /// This is the final accessor, a plain panel setter that takes the same instance lock as the
    /// rest.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais285
    {
        get { return _pnlRodapeTotais285; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _pnlRodapeTotais285 = value; }
    }
}
