/*
 * Declares, as fields of the report page class, the server controls for blocks numbered 258 to
 * 261, so that page code can fill them by name. Blocks 259 and 260 each repeat one layout: header
 * image and labels, employee labels, a detail grid, three hour-total label pairs, two further
 * grids, text and signature labels, a footer totals panel and an employee-number panel. Each
 * detail grid sits behind a virtual property whose setter moves the RowDataBound subscription to
 * whichever grid is assigned, so row handling follows the current control instance.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using Microsoft.VisualBasic;
using System.Drawing;

public partial class relatorios_rptPontoResumoMensalEmpPagina : global::System.Web.UI.Page {

    /// <summary>
    /// Block 258 appears here only as this panel.
    /// </summary>
    protected Panel pnlNumeroEmpregado258;

    protected System.Web.UI.WebControls.Image ImgCabecalho259;
    protected Label lblNomeEmpresa259;
    protected Label lblCronos259;
    protected Label lblTitulo259;
    protected Label RotuloEmpregado259;
    protected Label lblNumeroEmpregado259;
    protected Label RotuloSeparador259;
    protected Label lblNome259;
    protected Label RotuloCentroCusto259;
    protected Label lblCentroCusto259;
    protected Label RotuloOficina259;
    protected Label lblOficina259;
    protected Label RotuloAdmissao259;
    protected Label lblAdmissao259;

    private GridView _grdDados259;
    /// <summary>
    /// Routing every assignment through this setter keeps grdDados259_RowDataBound attached to
    /// exactly the grid now held, and assigning null simply drops the subscription.
    /// </summary>
    protected virtual GridView grdDados259 {
        get { return _grdDados259; }
        set {
            // Detaching from the previous grid first stops a replaced grid from still raising the
            // handler; assigning the same grid twice leaves one subscription, because it is
            // removed and then added once.
            if (_grdDados259 != null) {
                _grdDados259.RowDataBound -= grdDados259_RowDataBound;
            }
            _grdDados259 = value;
            if (_grdDados259 != null) {
                _grdDados259.RowDataBound += grdDados259_RowDataBound;
            }
        }
    }

    protected Label RotuloHorasPrevistas259;
    protected Label lblHorasPrevistas259;
    protected Label RotuloHorasTrabalhadas259;
    protected Label lblHorasTrabalhadas259;
    protected Label RotuloHorasSaldo259;
    protected Label lblHorasSaldo259;
    /// <summary>
    /// These two grids are plain fields, so no row event is wired to them by this class.
    /// </summary>
    protected GridView grdDadosFaltas259;
    protected GridView grdDadosExtras259;
    protected Label RotuloTexto259;
    protected Label RotuloAssinatura259;
    /// <summary>
    /// Footer totals panel for block 259, followed by its employee-number panel.
    /// </summary>
    protected Panel pnlRodapeTotais259;
    protected Panel pnlNumeroEmpregado259;

    protected System.Web.UI.WebControls.Image ImgCabecalho260;
    protected Label lblNomeEmpresa260;
    protected Label lblCronos260;
    protected Label lblTitulo260;
    protected Label RotuloEmpregado260;
    protected Label lblNumeroEmpregado260;
    protected Label RotuloSeparador260;
    protected Label lblNome260;
    protected Label RotuloCentroCusto260;
    protected Label lblCentroCusto260;
    protected Label RotuloOficina260;
    protected Label lblOficina260;
    protected Label RotuloAdmissao260;
    protected Label lblAdmissao260;

    private GridView _grdDados260;
    /// <summary>
    /// Same handler swap as grdDados259, here for grdDados260_RowDataBound.
    /// </summary>
    protected virtual GridView grdDados260 {
        get { return _grdDados260; }
        set {
            if (_grdDados260 != null) {
                _grdDados260.RowDataBound -= grdDados260_RowDataBound;
            }
            _grdDados260 = value;
            if (_grdDados260 != null) {
                _grdDados260.RowDataBound += grdDados260_RowDataBound;
            }
        }
    }

    protected Label RotuloHorasPrevistas260;
    protected Label lblHorasPrevistas260;
    protected Label RotuloHorasTrabalhadas260;
    protected Label lblHorasTrabalhadas260;
    protected Label RotuloHorasSaldo260;
    protected Label lblHorasSaldo260;
    protected GridView grdDadosFaltas260;
    protected GridView grdDadosExtras260;
    protected Label RotuloTexto260;
    protected Label RotuloAssinatura260;
    protected Panel pnlRodapeTotais260;
    protected Panel pnlNumeroEmpregado260;

    protected System.Web.UI.WebControls.Image ImgCabecalho261;
    protected Label lblNomeEmpresa261;
    protected Label lblCronos261;
    protected Label lblTitulo261;
    protected Label RotuloEmpregado261;
    protected Label lblNumeroEmpregado261;
    protected Label RotuloSeparador261;
    protected Label lblNome261;
    protected Label RotuloCentroCusto261;
    protected Label lblCentroCusto261;
    protected Label RotuloOficina261;
    protected Label lblOficina261;
    protected Label RotuloAdmissao261;
    protected Label lblAdmissao261;

    private GridView _grdDados261;
    /// <summary>
    /// Same handler swap as grdDados259, here for grdDados261_RowDataBound.
    /// </summary>
    protected virtual GridView grdDados261 {
        get { return _grdDados261; }
        set {
            if (_grdDados261 != null) {
                _grdDados261.RowDataBound -= grdDados261_RowDataBound;
            }
            _grdDados261 = value;
            if (_grdDados261 != null) {
                _grdDados261.RowDataBound += grdDados261_RowDataBound;
            }
        }
    }

    /// <summary>
    /// Hour-total label pairs for block 261, laid out as in blocks 259 and 260.
    /// </summary>
    protected Label RotuloHorasPrevistas261;
    protected Label lblHorasPrevistas261;
    protected Label RotuloHorasTrabalhadas261;
    protected Label lblHorasTrabalhadas261;
    protected Label RotuloHorasSaldo261;
    protected Label lblHorasSaldo261;
    protected GridView grdDadosFaltas261;
    protected GridView grdDadosExtras261;
    protected Label RotuloTexto261;
    protected Label RotuloAssinatura261;
    /// <summary>
    /// Block 261 ends with its footer totals panel.
    /// </summary>
    protected Panel pnlRodapeTotais261;
}
