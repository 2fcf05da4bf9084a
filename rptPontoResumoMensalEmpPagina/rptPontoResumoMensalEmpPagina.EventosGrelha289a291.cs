/*
 * Sends the row-data-bound events of grids 289, 290 and 291 to the shared grdDados_RowData
 * handler.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using Microsoft.VisualBasic;
using System.Data.SqlClient;

public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page
{
    protected void grdDados289_RowDataBound(object sender, GridViewRowEventArgs e)
    {
        // Passes sender and e through unchanged, so the shared handler gets the grid that raised
        // the event and its row.
        grdDados_RowData(sender, e);
    }

    protected void grdDados290_RowDataBound(object sender, GridViewRowEventArgs e)
    {
        grdDados_RowData(sender, e);
    }

    protected void grdDados291_RowDataBound(object sender, GridViewRowEventArgs e)
    {
        grdDados_RowData(sender, e);
    }
}
