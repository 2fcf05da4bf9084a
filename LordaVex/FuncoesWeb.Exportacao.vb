Imports System.Text
Imports LordaVex.DAL.OLEDB

''' <summary>Files sent to the browser: the exports of a listing and the stored documents.</summary>
Partial Public Module FuncoesWeb

    ''' <summary>Exports the rows of a query to the browser as a file Excel or Word opens (an HTML table).</summary>
    Public Class StringWriter

        ''' <summary>The rows of Sql as an Excel file Titulo + Extensao, written in Codificacao.</summary>
        Public Sub ExportarParaExcel(ByVal Sql As String, ByVal Cabecalho As String, ByVal Titulo As String, ByVal Codificacao As String, ByVal Extensao As String)
            Exportar(Sql, Cabecalho, Titulo, "application/vnd.ms-excel", Encoding.GetEncoding(Codificacao), Extensao)
        End Sub

        ''' <summary>The rows of Sql as a Word document Titulo.doc.</summary>
        Public Sub ExportarParaWord(ByVal Sql As String, ByVal Cabecalho As String, ByVal Titulo As String)
            Exportar(Sql, Cabecalho, Titulo, "application/msword", Encoding.UTF8, ".doc")
        End Sub

        ''' <summary>Title, optional header line and a table (column names, then one row per record); then the response ends.</summary>
        Private Sub Exportar(ByVal Sql As String, ByVal Cabecalho As String, ByVal Titulo As String, ByVal Tipo As String, ByVal Codificacao As Encoding, ByVal Extensao As String)
            Dim Dados As DataTable = LigacaoFastOLEDB.FastExecReader(Sql)
            Dim Html As New StringBuilder()
            Html.Append("<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=").Append(Codificacao.WebName).Append("""></head><body>")
            Html.Append("<h3>").Append(HttpUtility.HtmlEncode(Titulo)).Append("</h3>")
            If Cabecalho <> "" Then Html.Append("<p>").Append(HttpUtility.HtmlEncode(Cabecalho)).Append("</p>")
            Html.Append("<table border=""1""><tr>")
            For Each Coluna As DataColumn In Dados.Columns
                Html.Append("<th>").Append(HttpUtility.HtmlEncode(Coluna.ColumnName)).Append("</th>")
            Next
            Html.Append("</tr>")
            For Each Linha As DataRow In Dados.Rows
                Html.Append("<tr>")
                For Each Valor As Object In Linha.ItemArray
                    Html.Append("<td>").Append(HttpUtility.HtmlEncode(If(TypeOf Valor Is Date, CDate(Valor).ToString("dd-MM-yyyy HH:mm"), Valor & ""))).Append("</td>")
                Next
                Html.Append("</tr>")
            Next
            Html.Append("</table></body></html>")
            Dim Resposta As HttpResponse = HttpContext.Current.Response
            Resposta.Clear()
            Resposta.ContentType = Tipo
            Resposta.ContentEncoding = Codificacao
            Resposta.Charset = Codificacao.WebName
            Resposta.AddHeader("Content-Disposition", "attachment; filename=" & Uri.EscapeDataString(Titulo & Extensao))
            Resposta.Write(Html.ToString())
            Resposta.End()
        End Sub

    End Class

    ''' <summary>
    ''' Sends the stored file (ObjectosImagens.ObjectoStream, named by its Descricao) of object IdObjecto
    ''' dated Data to the browser as a PDF; TipoObjecto 4 = Ata, 5 = Convocatória, 6 = Relatório names it
    ''' when it has no name. Nothing is sent when there is no such file.
    ''' </summary>
    Public Sub LerFicheiroObjectosImagens(ByVal TipoObjecto As Integer, ByVal IdObjecto As Long, ByVal Data As Date)
        Dim Ficheiros As DataTable = LigacaoFastOLEDB.FastExecReader("Select Top 1 Descricao, ObjectoStream From ObjectosImagens Where IdObjecto=@Objecto And Data>=@Dia And Data<@Seguinte Order By Data Desc",
                                                                     "@Objecto", IdObjecto, "@Dia", Data.Date, "@Seguinte", Data.Date.AddDays(1))
        If Ficheiros.Rows.Count = 0 OrElse IsDBNull(Ficheiros.Rows(0)("ObjectoStream")) Then Exit Sub
        Dim Nome As String = Ficheiros.Rows(0)("Descricao") & ""
        If Nome = "" Then Nome = Choose(TipoObjecto - 3, "Ata", "Convocatoria", "Relatorio") & "_" & Data.ToString("yyyy-MM-dd") & ".pdf"
        Dim Resposta As HttpResponse = HttpContext.Current.Response
        Resposta.Clear()
        Resposta.ContentType = "application/pdf"
        Resposta.AddHeader("Content-Disposition", "attachment; filename=" & Uri.EscapeDataString(Nome))
        Resposta.BinaryWrite(CType(Ficheiros.Rows(0)("ObjectoStream"), Byte()))
        Resposta.End()
    End Sub

End Module
