/*
 * Exposes the page's controls with the 249 to 252 suffixes as protected virtual properties, each
 * reading and writing its own backing field. Most setters only store the value. The grdDados
 * setters also move a RowDataBound subscription from the old GridView to the new one, so each
 * grdDadosNNN_RowDataBound handler stays attached to the grid that property currently holds.
 * Because every accessor is virtual, a derived page can replace any of them. The class is a Page
 * that implements IRequiresSessionState, so ASP.NET gives its requests read-write access to
 * session state.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
{
    /// <summary>
    /// The panel suffixed 249 is the only 249 member here. Its getter returns whatever was last
    /// assigned, including null, and creates nothing on demand.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado249
    {
        // There is no null check or fallback, so a caller must not dereference the result before
        // the control has been assigned.
        get
        {
            return _pnlNumeroEmpregado249;
        }
        // This setter only stores the value and wires no events, unlike the grdDados setters, so
        // replacing this Panel attaches nothing to the new instance.
        set
        {
            _pnlNumeroEmpregado249 = value;
        }
    }
    /// <summary>
    /// The 250 group starts here. The same run of Image, Label, GridView and Panel properties
    /// repeats for 251 and 252, which makes it easy to compare an edit in one group against the
    /// others.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho250
    {
        get
        {
            return _ImgCabecalho250;
        }
        set
        {
            _ImgCabecalho250 = value;
        }
    }
    /// <summary>
    /// Like every Label property in this class, this is a direct field read and write with no side
    /// effects, so assigning a different Label instance has no further effect here.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa250
    {
        get
        {
            return _lblNomeEmpresa250;
        }
        set
        {
            _lblNomeEmpresa250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblCronos250
    {
        get
        {
            return _lblCronos250;
        }
        set
        {
            _lblCronos250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblTitulo250
    {
        get
        {
            return _lblTitulo250;
        }
        set
        {
            _lblTitulo250 = value;
        }
    }
    /// <summary>
    /// Each Rotulo property has a matching lbl property with the same suffix. Each has its own
    /// field, so setting one never changes the other.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado250
    {
        get
        {
            return _RotuloEmpregado250;
        }
        set
        {
            _RotuloEmpregado250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado250
    {
        get
        {
            return _lblNumeroEmpregado250;
        }
        set
        {
            _lblNumeroEmpregado250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador250
    {
        get
        {
            return _RotuloSeparador250;
        }
        set
        {
            _RotuloSeparador250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblNome250
    {
        get
        {
            return _lblNome250;
        }
        set
        {
            _lblNome250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto250
    {
        get
        {
            return _RotuloCentroCusto250;
        }
        set
        {
            _RotuloCentroCusto250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto250
    {
        get
        {
            return _lblCentroCusto250;
        }
        set
        {
            _lblCentroCusto250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloOficina250
    {
        get
        {
            return _RotuloOficina250;
        }
        set
        {
            _RotuloOficina250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblOficina250
    {
        get
        {
            return _lblOficina250;
        }
        set
        {
            _lblOficina250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao250
    {
        get
        {
            return _RotuloAdmissao250;
        }
        set
        {
            _RotuloAdmissao250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblAdmissao250
    {
        get
        {
            return _lblAdmissao250;
        }
        set
        {
            _lblAdmissao250 = value;
        }
    }
    /// <summary>
    /// Unlike the Label and Panel properties, this setter keeps an event subscription in step with
    /// the stored grid. The stored GridView raises RowDataBound as each row is bound, and that
    /// event calls grdDados250_RowDataBound.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados250
    {
        get
        {
            return _grdDados250;
        }
        set
        {
            // The handler is removed from the outgoing grid first. Without this, a replaced grid
            // would keep calling the handler, and its event list would keep a reference to this
            // page.
            if (_grdDados250 != null)
            {
                // Using -= with a delegate that is not in the invocation list does nothing, so
                // this step is harmless even if the handler was never attached to the old grid.
                _grdDados250.RowDataBound -= grdDados250_RowDataBound;
            }
            // If the same grid is assigned again, the setter removes the handler and then adds it,
            // which leaves one subscription rather than two. For example, setting grdDados250 to
            // grid G twice still gives one handler call per bound row.
            _grdDados250 = value;
            // Null is accepted. Assigning null detaches the old grid, subscribes nothing, and the
            // getter then returns null.
            if (_grdDados250 != null)
            {
                // The field already holds the new grid when that grid gains the handler. So once
                // the setter returns, the field and the subscription point to the same grid.
                _grdDados250.RowDataBound += grdDados250_RowDataBound;
            }
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas250
    {
        get
        {
            return _RotuloHorasPrevistas250;
        }
        set
        {
            _RotuloHorasPrevistas250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas250
    {
        get
        {
            return _lblHorasPrevistas250;
        }
        set
        {
            _lblHorasPrevistas250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas250
    {
        get
        {
            return _RotuloHorasTrabalhadas250;
        }
        set
        {
            _RotuloHorasTrabalhadas250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas250
    {
        get
        {
            return _lblHorasTrabalhadas250;
        }
        set
        {
            _lblHorasTrabalhadas250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo250
    {
        get
        {
            return _RotuloHorasSaldo250;
        }
        set
        {
            _RotuloHorasSaldo250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo250
    {
        get
        {
            return _lblHorasSaldo250;
        }
        set
        {
            _lblHorasSaldo250 = value;
        }
    }
    /// <summary>
    /// This grid gets no RowDataBound wiring from its setter. Assigning a new instance subscribes
    /// no handler here, so only grdDados250 among this group's grids is wired by a property.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas250
    {
        get
        {
            return _grdDadosFaltas250;
        }
        set
        {
            _grdDadosFaltas250 = value;
        }
    }
    /// <summary>
    /// Like the Faltas grid above, this is a plain store. Replacing the instance neither detaches
    /// from the old grid nor attaches anything to the new one.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras250
    {
        get
        {
            return _grdDadosExtras250;
        }
        set
        {
            _grdDadosExtras250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloTexto250
    {
        get
        {
            return _RotuloTexto250;
        }
        set
        {
            _RotuloTexto250 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura250
    {
        get
        {
            return _RotuloAssinatura250;
        }
        set
        {
            _RotuloAssinatura250 = value;
        }
    }
    /// <summary>
    /// This is a plain Panel field accessor. Assigning null is allowed, and the getter simply
    /// returns null afterwards.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais250
    {
        get
        {
            return _pnlRodapeTotais250;
        }
        set
        {
            _pnlRodapeTotais250 = value;
        }
    }
    /// <summary>
    /// This shares its name pattern with the 249 panel above but has its own field, so assigning
    /// one leaves the other unchanged.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado250
    {
        get
        {
            return _pnlNumeroEmpregado250;
        }
        set
        {
            _pnlNumeroEmpregado250 = value;
        }
    }
    /// <summary>
    /// The 251 group starts here and repeats the 250 layout member for member, with each property
    /// backed by its own 251-suffixed field.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho251
    {
        get
        {
            return _ImgCabecalho251;
        }
        set
        {
            _ImgCabecalho251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa251
    {
        get
        {
            return _lblNomeEmpresa251;
        }
        set
        {
            _lblNomeEmpresa251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblCronos251
    {
        get
        {
            return _lblCronos251;
        }
        set
        {
            _lblCronos251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblTitulo251
    {
        get
        {
            return _lblTitulo251;
        }
        set
        {
            _lblTitulo251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado251
    {
        get
        {
            return _RotuloEmpregado251;
        }
        set
        {
            _RotuloEmpregado251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado251
    {
        get
        {
            return _lblNumeroEmpregado251;
        }
        set
        {
            _lblNumeroEmpregado251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador251
    {
        get
        {
            return _RotuloSeparador251;
        }
        set
        {
            _RotuloSeparador251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblNome251
    {
        get
        {
            return _lblNome251;
        }
        set
        {
            _lblNome251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto251
    {
        get
        {
            return _RotuloCentroCusto251;
        }
        set
        {
            _RotuloCentroCusto251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto251
    {
        get
        {
            return _lblCentroCusto251;
        }
        set
        {
            _lblCentroCusto251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloOficina251
    {
        get
        {
            return _RotuloOficina251;
        }
        set
        {
            _RotuloOficina251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblOficina251
    {
        get
        {
            return _lblOficina251;
        }
        set
        {
            _lblOficina251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao251
    {
        get
        {
            return _RotuloAdmissao251;
        }
        set
        {
            _RotuloAdmissao251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblAdmissao251
    {
        get
        {
            return _lblAdmissao251;
        }
        set
        {
            _lblAdmissao251 = value;
        }
    }
    /// <summary>
    /// This grid is wired to grdDados251_RowDataBound, not the 250 handler. Since each suffix has
    /// its own handler, rows bound in this grid reach only that handler through this setter.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados251
    {
        get
        {
            return _grdDados251;
        }
        set
        {
            // The old grid is detached before the field changes. Otherwise, after a replacement,
            // both the old and the new grid could call grdDados251_RowDataBound.
            if (_grdDados251 != null)
            {
                _grdDados251.RowDataBound -= grdDados251_RowDataBound;
            }
            _grdDados251 = value;
            // After a null assignment this check skips the subscription, so nothing stays attached
            // and the getter returns null.
            if (_grdDados251 != null)
            {
                _grdDados251.RowDataBound += grdDados251_RowDataBound;
            }
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas251
    {
        get
        {
            return _RotuloHorasPrevistas251;
        }
        set
        {
            _RotuloHorasPrevistas251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas251
    {
        get
        {
            return _lblHorasPrevistas251;
        }
        set
        {
            _lblHorasPrevistas251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas251
    {
        get
        {
            return _RotuloHorasTrabalhadas251;
        }
        set
        {
            _RotuloHorasTrabalhadas251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas251
    {
        get
        {
            return _lblHorasTrabalhadas251;
        }
        set
        {
            _lblHorasTrabalhadas251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo251
    {
        get
        {
            return _RotuloHorasSaldo251;
        }
        set
        {
            _RotuloHorasSaldo251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo251
    {
        get
        {
            return _lblHorasSaldo251;
        }
        set
        {
            _lblHorasSaldo251 = value;
        }
    }
    /// <summary>
    /// Like its 250 counterpart, this setter only stores the grid and subscribes no RowDataBound
    /// handler.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas251
    {
        get
        {
            return _grdDadosFaltas251;
        }
        set
        {
            _grdDadosFaltas251 = value;
        }
    }
    /// <summary>
    /// This is a plain store with no event handling. Any row-level behaviour for this grid is not
    /// set up by this property.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras251
    {
        get
        {
            return _grdDadosExtras251;
        }
        set
        {
            _grdDadosExtras251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloTexto251
    {
        get
        {
            return _RotuloTexto251;
        }
        set
        {
            _RotuloTexto251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura251
    {
        get
        {
            return _RotuloAssinatura251;
        }
        set
        {
            _RotuloAssinatura251 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais251
    {
        get
        {
            return _pnlRodapeTotais251;
        }
        set
        {
            _pnlRodapeTotais251 = value;
        }
    }
    /// <summary>
    /// This panel has its own 251-suffixed field and is independent of the 249 and 250 panels with
    /// the same name pattern.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlNumeroEmpregado251
    {
        get
        {
            return _pnlNumeroEmpregado251;
        }
        set
        {
            _pnlNumeroEmpregado251 = value;
        }
    }
    /// <summary>
    /// The 252 group starts here with the same layout. Its Label and Panel accessors are plain
    /// field reads and writes like those above.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho252
    {
        get
        {
            return _ImgCabecalho252;
        }
        set
        {
            _ImgCabecalho252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblNomeEmpresa252
    {
        get
        {
            return _lblNomeEmpresa252;
        }
        set
        {
            _lblNomeEmpresa252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblCronos252
    {
        get
        {
            return _lblCronos252;
        }
        set
        {
            _lblCronos252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblTitulo252
    {
        get
        {
            return _lblTitulo252;
        }
        set
        {
            _lblTitulo252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloEmpregado252
    {
        get
        {
            return _RotuloEmpregado252;
        }
        set
        {
            _RotuloEmpregado252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblNumeroEmpregado252
    {
        get
        {
            return _lblNumeroEmpregado252;
        }
        set
        {
            _lblNumeroEmpregado252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloSeparador252
    {
        get
        {
            return _RotuloSeparador252;
        }
        set
        {
            _RotuloSeparador252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblNome252
    {
        get
        {
            return _lblNome252;
        }
        set
        {
            _lblNome252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloCentroCusto252
    {
        get
        {
            return _RotuloCentroCusto252;
        }
        set
        {
            _RotuloCentroCusto252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblCentroCusto252
    {
        get
        {
            return _lblCentroCusto252;
        }
        set
        {
            _lblCentroCusto252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloOficina252
    {
        get
        {
            return _RotuloOficina252;
        }
        set
        {
            _RotuloOficina252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblOficina252
    {
        get
        {
            return _lblOficina252;
        }
        set
        {
            _lblOficina252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloAdmissao252
    {
        get
        {
            return _RotuloAdmissao252;
        }
        set
        {
            _RotuloAdmissao252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblAdmissao252
    {
        get
        {
            return _lblAdmissao252;
        }
        set
        {
            _lblAdmissao252 = value;
        }
    }
    /// <summary>
    /// This follows the same detach-then-attach pattern, bound to grdDados252_RowDataBound. Keep
    /// all three grdDados setters in this form so that none of them collects a duplicate or stale
    /// subscription.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDados252
    {
        get
        {
            return _grdDados252;
        }
        set
        {
            // Without this removal, the grid that was replaced would go on calling the 252 handler
            // whenever it is bound.
            if (_grdDados252 != null)
            {
                _grdDados252.RowDataBound -= grdDados252_RowDataBound;
            }
            // The field is updated between the two subscription steps. So whenever the field
            // changes, only the grid that was just stored ends up holding the handler.
            _grdDados252 = value;
            // A null value skips the attach step and leaves the property empty with no handler
            // registered.
            if (_grdDados252 != null)
            {
                _grdDados252.RowDataBound += grdDados252_RowDataBound;
            }
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasPrevistas252
    {
        get
        {
            return _RotuloHorasPrevistas252;
        }
        set
        {
            _RotuloHorasPrevistas252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasPrevistas252
    {
        get
        {
            return _lblHorasPrevistas252;
        }
        set
        {
            _lblHorasPrevistas252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasTrabalhadas252
    {
        get
        {
            return _RotuloHorasTrabalhadas252;
        }
        set
        {
            _RotuloHorasTrabalhadas252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasTrabalhadas252
    {
        get
        {
            return _lblHorasTrabalhadas252;
        }
        set
        {
            _lblHorasTrabalhadas252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloHorasSaldo252
    {
        get
        {
            return _RotuloHorasSaldo252;
        }
        set
        {
            _RotuloHorasSaldo252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label lblHorasSaldo252
    {
        get
        {
            return _lblHorasSaldo252;
        }
        set
        {
            _lblHorasSaldo252 = value;
        }
    }
    /// <summary>
    /// Unlike grdDados252, this setter does not touch RowDataBound. Assigning a new grid only
    /// replaces the stored reference.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosFaltas252
    {
        get
        {
            return _grdDadosFaltas252;
        }
        set
        {
            _grdDadosFaltas252 = value;
        }
    }
    /// <summary>
    /// This is a plain GridView store, matching the Extras properties of the 250 and 251 groups.
    /// </summary>
    protected virtual System.Web.UI.WebControls.GridView grdDadosExtras252
    {
        get
        {
            return _grdDadosExtras252;
        }
        set
        {
            _grdDadosExtras252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloTexto252
    {
        get
        {
            return _RotuloTexto252;
        }
        set
        {
            _RotuloTexto252 = value;
        }
    }
    protected virtual System.Web.UI.WebControls.Label RotuloAssinatura252
    {
        get
        {
            return _RotuloAssinatura252;
        }
        set
        {
            _RotuloAssinatura252 = value;
        }
    }
    /// <summary>
    /// The final property is a plain Panel accessor with no side effects in either direction.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Panel pnlRodapeTotais252
    {
        get
        {
            return _pnlRodapeTotais252;
        }
        set
        {
            _pnlRodapeTotais252 = value;
        }
    }
}
