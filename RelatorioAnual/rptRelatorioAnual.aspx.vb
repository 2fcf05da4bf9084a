Imports LordaVex
Imports LordaVex.DAL.OLEDB

''' <summary>
''' Print page of the condominium annual report: the title and the rows of the SQL that
''' RelatorioAnual handed over through Relatorios (kept in the session).
''' </summary>
Partial Public Class rptRelatorioAnual
    Inherits System.Web.UI.Page

    Protected WithEvents lblTitulo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents grdDados As Global.System.Web.UI.WebControls.GridView

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblTitulo.Text = Relatorios.LerTitulo()
        If Relatorios.LerSQL() <> "" Then
            grdDados.DataSource = LigacaoFastOLEDB.FastExecReader(Relatorios.LerSQL())
            grdDados.DataBind()
        End If
    End Sub

End Class
