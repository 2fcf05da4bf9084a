// Stand-in for the product's sign-in, which is not part of this program: it accepts an employee number
// present in Pessoal, keeps it in the session the pages read, records the sign-in in logUtilizadores
// (the pages read the user's language there) and returns to the page asked for.
using System;
using System.Web.UI.WebControls;
using LordaVex.DAL.OLEDB;

public class Login : System.Web.UI.Page
{
    protected TextBox txtNumeroEmpregado;
    protected Label lblMsg;

    protected void btnEntrar_Click(object sender, EventArgs e)
    {
        long numero;
        if (!long.TryParse(txtNumeroEmpregado.Text.Trim(), out numero) || !Existe(numero))
        {
            lblMsg.Text = "Número de empregado desconhecido.";
            return;
        }
        Session["NumeroEmpregado"] = numero;
        LigacaoOLEDB.Executar("Insert Into logUtilizadores (NumeroEmpregado, Idioma) Values (@Numero, '')", "@Numero", numero);
        string destino = Request.QueryString["ReturnUrl"];
        Response.Redirect(string.IsNullOrEmpty(destino) ? "~/pontopessoal.aspx" : destino, false);
    }

    static bool Existe(long numero)
    {
        return LigacaoFastOLEDB.FastExecScalar("Select NumeroEmpregado From Pessoal Where NumeroEmpregado=@Numero", "@Numero", numero) != null;
    }
}
