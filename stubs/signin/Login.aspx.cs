// Stand-in for the product's sign-in, which is not part of this program: it accepts an employee number
// present in Pessoal, keeps it in the session the pages read, records the sign-in in logUtilizadores
// (the pages read the user's language there) and returns to the page asked for.
using System;
using System.Data;
using System.Data.Common;
using System.Web.UI.WebControls;
using LordaVex.DAL.OLEDB;

public class Login : System.Web.UI.Page
{
    protected TextBox txtNumeroEmpregado;
    protected Label lblMsg;

    protected void btnEntrar_Click(object sender, EventArgs e)
    {
        long numero;
        if (!long.TryParse(txtNumeroEmpregado.Text.Trim(), out numero) ||
            Executar("Select Count(*) From Pessoal Where NumeroEmpregado=@Numero", numero, true) == 0)
        {
            lblMsg.Text = "Número de empregado desconhecido.";
            return;
        }
        Session["NumeroEmpregado"] = numero;
        Executar("Insert Into logUtilizadores (NumeroEmpregado, Idioma) Values (@Numero, '')", numero, false);
        string destino = Request.QueryString["ReturnUrl"];
        Response.Redirect(string.IsNullOrEmpty(destino) ? "~/pontopessoal.aspx" : destino, false);
    }

    static long Executar(string sql, long numero, bool contar)
    {
        DbCommand comando = new LigacaoOLEDB().DataAdapter.SelectCommand;
        comando.CommandText = sql;
        DbParameter parametro = comando.CreateParameter();
        parametro.ParameterName = "@Numero";
        parametro.DbType = DbType.Int64;
        parametro.Value = numero;
        comando.Parameters.Add(parametro);
        comando.Connection.Open();
        try { return contar ? Convert.ToInt64(comando.ExecuteScalar()) : comando.ExecuteNonQuery(); }
        finally { comando.Connection.Close(); }
    }
}
