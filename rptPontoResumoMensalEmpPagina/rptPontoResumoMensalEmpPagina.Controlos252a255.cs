/*
 * Exposes a set of ASP.NET Web Forms controls on the page as protected virtual properties, each
 * backed by a private field of the same name prefixed with an underscore. The members come in
 * numbered groups: a single 252 panel, then full groups for 253, 254 and 255 that repeat one
 * layout. Each group holds a header image, labels, three GridViews and panels. Most setters only
 * store the value. The grdDados setters also move the page's RowDataBound handler from the old
 * grid to the new one, so row events always reach the page from whichever grid instance is
 * currently assigned.
 */
using System.Runtime.CompilerServices;
using System.Web;
using System.Web.Security;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page, IRequiresSessionState
{
    /// <summary>
    /// This is the only 252-numbered member here. Its getter returns _pnlNumeroEmpregado252 and its
    /// setter overwrites it, with no other side effect.
    /// </summary>
    protected virtual Panel pnlNumeroEmpregado252
    {
        get { return _pnlNumeroEmpregado252; }
        // MethodImplOptions.Synchronized on an instance setter takes a lock on this page object
        // for the whole call, so concurrent assignments to any synchronized setter on the same
        // page run one at a time. The getter has no attribute and reads the field without taking
        // the lock. The same pairing of a lock-free get and a locked set repeats on every property
        // below.
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _pnlNumeroEmpregado252 = value; }
    }

    /// <summary>
    /// The 253 group starts here and runs in a fixed order: header image, header labels, the
    /// Rotulo/lbl label pairs, grdDados253, the hours label pairs, the two extra grids, two text
    /// labels and two panels. The 254 and 255 groups repeat this order with only the numeric suffix
    /// changed.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho253
    {
        get { return _ImgCabecalho253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _ImgCabecalho253 = value; }
    }

    protected virtual Label lblNomeEmpresa253
    {
        get { return _lblNomeEmpresa253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNomeEmpresa253 = value; }
    }

    protected virtual Label lblCronos253
    {
        get { return _lblCronos253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblCronos253 = value; }
    }

    protected virtual Label lblTitulo253
    {
        get { return _lblTitulo253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblTitulo253 = value; }
    }

    protected virtual Label RotuloEmpregado253
    {
        get { return _RotuloEmpregado253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloEmpregado253 = value; }
    }

    protected virtual Label lblNumeroEmpregado253
    {
        get { return _lblNumeroEmpregado253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNumeroEmpregado253 = value; }
    }

    protected virtual Label RotuloSeparador253
    {
        get { return _RotuloSeparador253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloSeparador253 = value; }
    }

    protected virtual Label lblNome253
    {
        get { return _lblNome253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNome253 = value; }
    }

    protected virtual Label RotuloCentroCusto253
    {
        get { return _RotuloCentroCusto253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloCentroCusto253 = value; }
    }

    protected virtual Label lblCentroCusto253
    {
        get { return _lblCentroCusto253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblCentroCusto253 = value; }
    }

    protected virtual Label RotuloOficina253
    {
        get { return _RotuloOficina253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloOficina253 = value; }
    }

    protected virtual Label lblOficina253
    {
        get { return _lblOficina253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblOficina253 = value; }
    }

    protected virtual Label RotuloAdmissao253
    {
        get { return _RotuloAdmissao253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloAdmissao253 = value; }
    }

    protected virtual Label lblAdmissao253
    {
        get { return _lblAdmissao253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblAdmissao253 = value; }
    }

    /// <summary>
    /// grdDados253 is the only 253-numbered property whose setter does more than store a field. It
    /// also keeps the RowDataBound subscription tied to the grid instance that is currently held.
    /// </summary>
    protected virtual GridView grdDados253
    {
        get { return _grdDados253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // Detaching from the previous grid first keeps the subscription count per grid at one.
            // For example, if the same grid is assigned twice, the -= and += pair leaves exactly
            // one subscription, and grdDados253_RowDataBound runs once per bound row rather than
            // twice. On the first assignment the field is still null, so this step is skipped.
            if (_grdDados253 != null)
            {
                _grdDados253.RowDataBound -= grdDados253_RowDataBound;
            }
            // The field is replaced before the new subscription is made. This means the handler is
            // attached to the value that the getter now returns.
            _grdDados253 = value;
            // Assigning null leaves the field null with the old grid already detached, so
            // afterwards no grid calls grdDados253_RowDataBound through this property.
            if (_grdDados253 != null)
            {
                // From this point, each RowDataBound event raised by the assigned grid, including
                // header and footer rows as well as data rows, invokes grdDados253_RowDataBound on
                // this page instance.
                _grdDados253.RowDataBound += grdDados253_RowDataBound;
            }
        }
    }

    protected virtual Label RotuloHorasPrevistas253
    {
        get { return _RotuloHorasPrevistas253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasPrevistas253 = value; }
    }

    protected virtual Label lblHorasPrevistas253
    {
        get { return _lblHorasPrevistas253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasPrevistas253 = value; }
    }

    protected virtual Label RotuloHorasTrabalhadas253
    {
        get { return _RotuloHorasTrabalhadas253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasTrabalhadas253 = value; }
    }

    protected virtual Label lblHorasTrabalhadas253
    {
        get { return _lblHorasTrabalhadas253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasTrabalhadas253 = value; }
    }

    protected virtual Label RotuloHorasSaldo253
    {
        get { return _RotuloHorasSaldo253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasSaldo253 = value; }
    }

    protected virtual Label lblHorasSaldo253
    {
        get { return _lblHorasSaldo253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasSaldo253 = value; }
    }

    /// <summary>
    /// Unlike grdDados253, this setter only stores the grid, so assigning it subscribes no event
    /// handler at all.
    /// </summary>
    protected virtual GridView grdDadosFaltas253
    {
        get { return _grdDadosFaltas253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _grdDadosFaltas253 = value; }
    }

    /// <summary>
    /// This property follows the same plain pattern: it stores the grid and wires no events.
    /// </summary>
    protected virtual GridView grdDadosExtras253
    {
        get { return _grdDadosExtras253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _grdDadosExtras253 = value; }
    }

    protected virtual Label RotuloTexto253
    {
        get { return _RotuloTexto253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloTexto253 = value; }
    }

    protected virtual Label RotuloAssinatura253
    {
        get { return _RotuloAssinatura253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloAssinatura253 = value; }
    }

    /// <summary>
    /// This is a plain stored panel reference. The getter returns whatever was last assigned, or
    /// null if nothing has been set yet.
    /// </summary>
    protected virtual Panel pnlRodapeTotais253
    {
        get { return _pnlRodapeTotais253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _pnlRodapeTotais253 = value; }
    }

    /// <summary>
    /// The 253 group ends with this panel. The next member begins the 254 group.
    /// </summary>
    protected virtual Panel pnlNumeroEmpregado253
    {
        get { return _pnlNumeroEmpregado253; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _pnlNumeroEmpregado253 = value; }
    }

    /// <summary>
    /// The 254 group begins here and mirrors the 253 group member for member, in the same order and
    /// with the same types.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho254
    {
        get { return _ImgCabecalho254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _ImgCabecalho254 = value; }
    }

    protected virtual Label lblNomeEmpresa254
    {
        get { return _lblNomeEmpresa254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNomeEmpresa254 = value; }
    }

    protected virtual Label lblCronos254
    {
        get { return _lblCronos254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblCronos254 = value; }
    }

    protected virtual Label lblTitulo254
    {
        get { return _lblTitulo254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblTitulo254 = value; }
    }

    protected virtual Label RotuloEmpregado254
    {
        get { return _RotuloEmpregado254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloEmpregado254 = value; }
    }

    protected virtual Label lblNumeroEmpregado254
    {
        get { return _lblNumeroEmpregado254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNumeroEmpregado254 = value; }
    }

    protected virtual Label RotuloSeparador254
    {
        get { return _RotuloSeparador254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloSeparador254 = value; }
    }

    protected virtual Label lblNome254
    {
        get { return _lblNome254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNome254 = value; }
    }

    protected virtual Label RotuloCentroCusto254
    {
        get { return _RotuloCentroCusto254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloCentroCusto254 = value; }
    }

    protected virtual Label lblCentroCusto254
    {
        get { return _lblCentroCusto254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblCentroCusto254 = value; }
    }

    protected virtual Label RotuloOficina254
    {
        get { return _RotuloOficina254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloOficina254 = value; }
    }

    protected virtual Label lblOficina254
    {
        get { return _lblOficina254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblOficina254 = value; }
    }

    protected virtual Label RotuloAdmissao254
    {
        get { return _RotuloAdmissao254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloAdmissao254 = value; }
    }

    protected virtual Label lblAdmissao254
    {
        get { return _lblAdmissao254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblAdmissao254 = value; }
    }

    /// <summary>
    /// This follows the same detach-then-attach pattern as grdDados253, but uses
    /// grdDados254_RowDataBound. Each numbered grid is therefore wired to its own handler, and rows
    /// bound in this grid never reach the 253 or 255 handlers through these setters.
    /// </summary>
    protected virtual GridView grdDados254
    {
        get { return _grdDados254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // Removing the handler from the outgoing grid stops it from calling
            // grdDados254_RowDataBound after it has been replaced. It also prevents a double
            // subscription when the same instance is assigned again.
            if (_grdDados254 != null)
            {
                _grdDados254.RowDataBound -= grdDados254_RowDataBound;
            }
            // The field is stored before the new subscription is made, so the grid that has the
            // handler attached is always the one the getter returns.
            _grdDados254 = value;
            if (_grdDados254 != null)
            {
                // Each later RowDataBound event on this grid instance calls
                // grdDados254_RowDataBound once.
                _grdDados254.RowDataBound += grdDados254_RowDataBound;
            }
        }
    }

    protected virtual Label RotuloHorasPrevistas254
    {
        get { return _RotuloHorasPrevistas254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasPrevistas254 = value; }
    }

    protected virtual Label lblHorasPrevistas254
    {
        get { return _lblHorasPrevistas254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasPrevistas254 = value; }
    }

    protected virtual Label RotuloHorasTrabalhadas254
    {
        get { return _RotuloHorasTrabalhadas254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasTrabalhadas254 = value; }
    }

    protected virtual Label lblHorasTrabalhadas254
    {
        get { return _lblHorasTrabalhadas254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasTrabalhadas254 = value; }
    }

    protected virtual Label RotuloHorasSaldo254
    {
        get { return _RotuloHorasSaldo254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasSaldo254 = value; }
    }

    protected virtual Label lblHorasSaldo254
    {
        get { return _lblHorasSaldo254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasSaldo254 = value; }
    }

    /// <summary>
    /// This is a plain setter with no RowDataBound wiring, matching grdDadosFaltas253.
    /// </summary>
    protected virtual GridView grdDadosFaltas254
    {
        get { return _grdDadosFaltas254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _grdDadosFaltas254 = value; }
    }

    /// <summary>
    /// This is also a plain setter, matching grdDadosExtras253. Assigning a grid here attaches no
    /// handler.
    /// </summary>
    protected virtual GridView grdDadosExtras254
    {
        get { return _grdDadosExtras254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _grdDadosExtras254 = value; }
    }

    protected virtual Label RotuloTexto254
    {
        get { return _RotuloTexto254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloTexto254 = value; }
    }

    protected virtual Label RotuloAssinatura254
    {
        get { return _RotuloAssinatura254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloAssinatura254 = value; }
    }

    protected virtual Panel pnlRodapeTotais254
    {
        get { return _pnlRodapeTotais254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _pnlRodapeTotais254 = value; }
    }

    /// <summary>
    /// This is the last member of the 254 group. The next member begins the 255 group.
    /// </summary>
    protected virtual Panel pnlNumeroEmpregado254
    {
        get { return _pnlNumeroEmpregado254; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _pnlNumeroEmpregado254 = value; }
    }

    /// <summary>
    /// The 255 group starts here with the same member order as the 253 and 254 groups.
    /// </summary>
    protected virtual System.Web.UI.WebControls.Image ImgCabecalho255
    {
        get { return _ImgCabecalho255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _ImgCabecalho255 = value; }
    }

    protected virtual Label lblNomeEmpresa255
    {
        get { return _lblNomeEmpresa255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNomeEmpresa255 = value; }
    }

    protected virtual Label lblCronos255
    {
        get { return _lblCronos255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblCronos255 = value; }
    }

    protected virtual Label lblTitulo255
    {
        get { return _lblTitulo255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblTitulo255 = value; }
    }

    protected virtual Label RotuloEmpregado255
    {
        get { return _RotuloEmpregado255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloEmpregado255 = value; }
    }

    protected virtual Label lblNumeroEmpregado255
    {
        get { return _lblNumeroEmpregado255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNumeroEmpregado255 = value; }
    }

    protected virtual Label RotuloSeparador255
    {
        get { return _RotuloSeparador255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloSeparador255 = value; }
    }

    protected virtual Label lblNome255
    {
        get { return _lblNome255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblNome255 = value; }
    }

    protected virtual Label RotuloCentroCusto255
    {
        get { return _RotuloCentroCusto255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloCentroCusto255 = value; }
    }

    protected virtual Label lblCentroCusto255
    {
        get { return _lblCentroCusto255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblCentroCusto255 = value; }
    }

    protected virtual Label RotuloOficina255
    {
        get { return _RotuloOficina255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloOficina255 = value; }
    }

    protected virtual Label lblOficina255
    {
        get { return _lblOficina255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblOficina255 = value; }
    }

    protected virtual Label RotuloAdmissao255
    {
        get { return _RotuloAdmissao255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloAdmissao255 = value; }
    }

    protected virtual Label lblAdmissao255
    {
        get { return _lblAdmissao255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblAdmissao255 = value; }
    }

    /// <summary>
    /// This is the third grid to use the detach-then-attach setter, here with
    /// grdDados255_RowDataBound. Across the three numbered groups, each grdDados property always
    /// holds at most one subscription to its own handler.
    /// </summary>
    protected virtual GridView grdDados255
    {
        get { return _grdDados255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // The old instance is unsubscribed before it is dropped. Without this step, a replaced
            // grid that still raised RowDataBound would keep calling into this page.
            if (_grdDados255 != null)
            {
                _grdDados255.RowDataBound -= grdDados255_RowDataBound;
            }
            // The field is replaced between the detach and the attach, so the getter never returns
            // a grid that is missing its handler once the setter has finished.
            _grdDados255 = value;
            if (_grdDados255 != null)
            {
                // Attaching only when the value is not null means that assigning null simply
                // clears the field and leaves no subscription behind.
                _grdDados255.RowDataBound += grdDados255_RowDataBound;
            }
        }
    }

    protected virtual Label RotuloHorasPrevistas255
    {
        get { return _RotuloHorasPrevistas255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasPrevistas255 = value; }
    }

    protected virtual Label lblHorasPrevistas255
    {
        get { return _lblHorasPrevistas255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasPrevistas255 = value; }
    }

    protected virtual Label RotuloHorasTrabalhadas255
    {
        get { return _RotuloHorasTrabalhadas255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasTrabalhadas255 = value; }
    }

    protected virtual Label lblHorasTrabalhadas255
    {
        get { return _lblHorasTrabalhadas255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasTrabalhadas255 = value; }
    }

    protected virtual Label RotuloHorasSaldo255
    {
        get { return _RotuloHorasSaldo255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloHorasSaldo255 = value; }
    }

    protected virtual Label lblHorasSaldo255
    {
        get { return _lblHorasSaldo255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _lblHorasSaldo255 = value; }
    }

    /// <summary>
    /// This is a stored reference only. No row event handler is attached through this setter.
    /// </summary>
    protected virtual GridView grdDadosFaltas255
    {
        get { return _grdDadosFaltas255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _grdDadosFaltas255 = value; }
    }

    /// <summary>
    /// This setter is plain like the other grdDadosExtras properties.
    /// </summary>
    protected virtual GridView grdDadosExtras255
    {
        get { return _grdDadosExtras255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _grdDadosExtras255 = value; }
    }

    protected virtual Label RotuloTexto255
    {
        get { return _RotuloTexto255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloTexto255 = value; }
    }

    protected virtual Label RotuloAssinatura255
    {
        get { return _RotuloAssinatura255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _RotuloAssinatura255 = value; }
    }

    /// <summary>
    /// This is the final member of the 255 group. Like the other panels, its locked setter just
    /// overwrites the field.
    /// </summary>
    protected virtual Panel pnlRodapeTotais255
    {
        get { return _pnlRodapeTotais255; }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set { _pnlRodapeTotais255 = value; }
    }
}
