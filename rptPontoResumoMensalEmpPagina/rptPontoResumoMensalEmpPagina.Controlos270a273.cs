/*
 * Declares the server controls for three repeated report blocks, suffixed 271, 272 and 273, plus
 * one panel suffixed 270, for the page class relatorios_rptPontoResumoMensalEmpPagina. Each block
 * holds the same set of controls: a header image, company and title labels, paired caption and
 * value labels for employee data and hour totals, a main grid, two further grids and footer
 * panels. Only the three main grids are wrapped in properties. Their setters move the RowDataBound
 * subscription onto whichever GridView is assigned, so row binding in each block runs through the
 * matching grdDados27x_RowDataBound method of this class. All other fields are plain references
 * with no wiring here.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using System.Data.OleDb;
using System.Drawing;
using System.Web.SessionState;

using System.Data.Sql;
using System.Drawing.Imaging;

public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
{
    /// <summary>
    /// Backing fields for the grdDados271 to grdDados273 properties. Writing to these directly
    /// skips the event wiring in the setters, so a grid stored this way raises RowDataBound without
    /// reaching its handler; assign through the property instead.
    /// </summary>
    private global::System.Web.UI.WebControls.GridView _grdDados271;
    private global::System.Web.UI.WebControls.GridView _grdDados272;
    private global::System.Web.UI.WebControls.GridView _grdDados273;

    /// <summary>
    /// This is the only control suffixed 270 here. Blocks 271 and 272 each end with a
    /// pnlNumeroEmpregado panel carrying their own suffix, while block 273 ends with
    /// pnlRodapeTotais273.
    /// </summary>
    protected global::System.Web.UI.WebControls.Panel pnlNumeroEmpregado270;
    /// <summary>
    /// Start of block 271: header image and title labels, then caption and value label pairs for
    /// the employee fields.
    /// </summary>
    protected global::System.Web.UI.WebControls.Image ImgCabecalho271;
    protected global::System.Web.UI.WebControls.Label lblNomeEmpresa271;
    protected global::System.Web.UI.WebControls.Label lblCronos271;
    protected global::System.Web.UI.WebControls.Label lblTitulo271;
    protected global::System.Web.UI.WebControls.Label RotuloEmpregado271;
    protected global::System.Web.UI.WebControls.Label lblNumeroEmpregado271;
    protected global::System.Web.UI.WebControls.Label RotuloSeparador271;
    protected global::System.Web.UI.WebControls.Label lblNome271;
    protected global::System.Web.UI.WebControls.Label RotuloCentroCusto271;
    protected global::System.Web.UI.WebControls.Label lblCentroCusto271;
    protected global::System.Web.UI.WebControls.Label RotuloOficina271;
    protected global::System.Web.UI.WebControls.Label lblOficina271;
    protected global::System.Web.UI.WebControls.Label RotuloAdmissao271;
    protected global::System.Web.UI.WebControls.Label lblAdmissao271;
    /// <summary>
    /// The property is virtual, so a derived class can replace the accessor. The setter keeps
    /// exactly one handler subscription, on the current grid only.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.GridView grdDados271
    {
        get { return _grdDados271; }
        set
        {
            // Detach from the old grid first. Without this, replacing the grid would leave
            // grdDados271_RowDataBound attached to the old control, and reassigning the same grid
            // would subscribe it twice, running the handler twice for every row.
            if (_grdDados271 != null)
            {
                _grdDados271.RowDataBound -= new global::System.Web.UI.WebControls.GridViewRowEventHandler(grdDados271_RowDataBound);
            }
            _grdDados271 = value;
            // A null value leaves the field null and subscribes nothing, so clearing the property
            // also stops row handling, and the getter then returns null.
            if (_grdDados271 != null)
            {
                _grdDados271.RowDataBound += new global::System.Web.UI.WebControls.GridViewRowEventHandler(grdDados271_RowDataBound);
            }
        }
    }
    /// <summary>
    /// Hour totals come as caption and value pairs; for example, RotuloHorasPrevistas271 pairs with
    /// lblHorasPrevistas271, and the same pattern repeats with suffixes 272 and 273.
    /// </summary>
    protected global::System.Web.UI.WebControls.Label RotuloHorasPrevistas271;
    protected global::System.Web.UI.WebControls.Label lblHorasPrevistas271;
    protected global::System.Web.UI.WebControls.Label RotuloHorasTrabalhadas271;
    protected global::System.Web.UI.WebControls.Label lblHorasTrabalhadas271;
    protected global::System.Web.UI.WebControls.Label RotuloHorasSaldo271;
    protected global::System.Web.UI.WebControls.Label lblHorasSaldo271;
    /// <summary>
    /// Unlike grdDados271, these two grids are plain fields with no RowDataBound subscription set
    /// up in this class part.
    /// </summary>
    protected global::System.Web.UI.WebControls.GridView grdDadosFaltas271;
    protected global::System.Web.UI.WebControls.GridView grdDadosExtras271;
    protected global::System.Web.UI.WebControls.Label RotuloTexto271;
    protected global::System.Web.UI.WebControls.Label RotuloAssinatura271;
    /// <summary>
    /// Footer panel of block 271, followed by the pnlNumeroEmpregado271 panel that sits before
    /// block 272's header image.
    /// </summary>
    protected global::System.Web.UI.WebControls.Panel pnlRodapeTotais271;
    protected global::System.Web.UI.WebControls.Panel pnlNumeroEmpregado271;
    /// <summary>
    /// Start of block 272, which mirrors block 271 field for field with suffix 272.
    /// </summary>
    protected global::System.Web.UI.WebControls.Image ImgCabecalho272;
    protected global::System.Web.UI.WebControls.Label lblNomeEmpresa272;
    protected global::System.Web.UI.WebControls.Label lblCronos272;
    protected global::System.Web.UI.WebControls.Label lblTitulo272;
    protected global::System.Web.UI.WebControls.Label RotuloEmpregado272;
    protected global::System.Web.UI.WebControls.Label lblNumeroEmpregado272;
    protected global::System.Web.UI.WebControls.Label RotuloSeparador272;
    protected global::System.Web.UI.WebControls.Label lblNome272;
    protected global::System.Web.UI.WebControls.Label RotuloCentroCusto272;
    protected global::System.Web.UI.WebControls.Label lblCentroCusto272;
    protected global::System.Web.UI.WebControls.Label RotuloOficina272;
    protected global::System.Web.UI.WebControls.Label lblOficina272;
    protected global::System.Web.UI.WebControls.Label RotuloAdmissao272;
    protected global::System.Web.UI.WebControls.Label lblAdmissao272;
    /// <summary>
    /// Same wiring as grdDados271, routed to grdDados272_RowDataBound; the setter removes the
    /// handler from the previous grid before storing the new one.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.GridView grdDados272
    {
        get { return _grdDados272; }
        set
        {
            if (_grdDados272 != null)
            {
                _grdDados272.RowDataBound -= new global::System.Web.UI.WebControls.GridViewRowEventHandler(grdDados272_RowDataBound);
            }
            _grdDados272 = value;
            if (_grdDados272 != null)
            {
                _grdDados272.RowDataBound += new global::System.Web.UI.WebControls.GridViewRowEventHandler(grdDados272_RowDataBound);
            }
        }
    }
    protected global::System.Web.UI.WebControls.Label RotuloHorasPrevistas272;
    protected global::System.Web.UI.WebControls.Label lblHorasPrevistas272;
    protected global::System.Web.UI.WebControls.Label RotuloHorasTrabalhadas272;
    protected global::System.Web.UI.WebControls.Label lblHorasTrabalhadas272;
    protected global::System.Web.UI.WebControls.Label RotuloHorasSaldo272;
    protected global::System.Web.UI.WebControls.Label lblHorasSaldo272;
    /// <summary>
    /// As in block 271, these grids get no event wiring here.
    /// </summary>
    protected global::System.Web.UI.WebControls.GridView grdDadosFaltas272;
    protected global::System.Web.UI.WebControls.GridView grdDadosExtras272;
    protected global::System.Web.UI.WebControls.Label RotuloTexto272;
    protected global::System.Web.UI.WebControls.Label RotuloAssinatura272;
    protected global::System.Web.UI.WebControls.Panel pnlRodapeTotais272;
    protected global::System.Web.UI.WebControls.Panel pnlNumeroEmpregado272;
    /// <summary>
    /// Start of block 273, which repeats the same layout with suffix 273.
    /// </summary>
    protected global::System.Web.UI.WebControls.Image ImgCabecalho273;
    protected global::System.Web.UI.WebControls.Label lblNomeEmpresa273;
    protected global::System.Web.UI.WebControls.Label lblCronos273;
    protected global::System.Web.UI.WebControls.Label lblTitulo273;
    protected global::System.Web.UI.WebControls.Label RotuloEmpregado273;
    protected global::System.Web.UI.WebControls.Label lblNumeroEmpregado273;
    protected global::System.Web.UI.WebControls.Label RotuloSeparador273;
    protected global::System.Web.UI.WebControls.Label lblNome273;
    protected global::System.Web.UI.WebControls.Label RotuloCentroCusto273;
    protected global::System.Web.UI.WebControls.Label lblCentroCusto273;
    protected global::System.Web.UI.WebControls.Label RotuloOficina273;
    protected global::System.Web.UI.WebControls.Label lblOficina273;
    protected global::System.Web.UI.WebControls.Label RotuloAdmissao273;
    protected global::System.Web.UI.WebControls.Label lblAdmissao273;
    /// <summary>
    /// Same wiring again, routed to grdDados273_RowDataBound, with the same remove-then-add order
    /// to avoid stale or duplicate subscriptions.
    /// </summary>
    protected virtual global::System.Web.UI.WebControls.GridView grdDados273
    {
        get { return _grdDados273; }
        set
        {
            if (_grdDados273 != null)
            {
                _grdDados273.RowDataBound -= new global::System.Web.UI.WebControls.GridViewRowEventHandler(grdDados273_RowDataBound);
            }
            _grdDados273 = value;
            if (_grdDados273 != null)
            {
                _grdDados273.RowDataBound += new global::System.Web.UI.WebControls.GridViewRowEventHandler(grdDados273_RowDataBound);
            }
        }
    }
    protected global::System.Web.UI.WebControls.Label RotuloHorasPrevistas273;
    protected global::System.Web.UI.WebControls.Label lblHorasPrevistas273;
    protected global::System.Web.UI.WebControls.Label RotuloHorasTrabalhadas273;
    protected global::System.Web.UI.WebControls.Label lblHorasTrabalhadas273;
    protected global::System.Web.UI.WebControls.Label RotuloHorasSaldo273;
    protected global::System.Web.UI.WebControls.Label lblHorasSaldo273;
    /// <summary>
    /// These grids are plain fields like their 271 and 272 counterparts, with no RowDataBound
    /// handler attached here.
    /// </summary>
    protected global::System.Web.UI.WebControls.GridView grdDadosFaltas273;
    protected global::System.Web.UI.WebControls.GridView grdDadosExtras273;
    protected global::System.Web.UI.WebControls.Label RotuloTexto273;
    protected global::System.Web.UI.WebControls.Label RotuloAssinatura273;
    protected global::System.Web.UI.WebControls.Panel pnlRodapeTotais273;
}
