using System;
using System.Web.UI.WebControls;

// Relatório geral: o título e os registos da SQL que a página de origem entregou em LordaVex.Relatorios, com as células da listagem.
public partial class relatorios_rptPonto : System.Web.UI.Page
{
    protected Label lblTitulo;
    protected GridView grdDados;

    protected void Page_Load(object sender, EventArgs e)
    {
        lblTitulo.Text = LordaVex.Relatorios.LerTitulo();
        string sql = LordaVex.Relatorios.LerSQL();
        if (sql != "")
        {
            grdDados.RowDataBound += pontopessoal.FormatarLinha;
            grdDados.DataSource = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(sql);
            grdDados.DataBind();
        }
    }
}
