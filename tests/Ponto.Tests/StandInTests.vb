' Tests of the stand-in for SQL Server (stubs/sqlserver): the first commit's own statements run through
' the data layer on PostgreSQL, and the rewriter's branches. Test rows use employee numbers 9101..9104.
Imports LordaVex.DAL.OLEDB
Imports SqlServerStandIn

Public Class StandInTests

    <Fact>
    Public Sub TopUmDevolveOHorarioEmVigor()
        Navegador.Exec("Delete From HorarioEmpregado Where NumeroEmpregado=9101",
             "Insert Into HorarioEmpregado(NumeroEmpregado, DataVigor, Horario) Values(9101, '2024-01-01', 1)",
             "Insert Into HorarioEmpregado(NumeroEmpregado, DataVigor, Horario) Values(9101, '2024-05-01', 2)",
             "Insert Into HorarioEmpregado(NumeroEmpregado, DataVigor, Horario) Values(9101, '2024-09-01', 3)")
        Dim lngNumeroPessoal As Long = 9101, dtData As Date = #6/15/2024#
        ' 005 rptPontoEmpPagina2007.aspx.designer.vb
        Dim lngHorarioEmp As Long = CLng(Val(LigacaoFastOLEDB.FastExecScalar("Select Top 1 HorarioEmpregado.Horario From HorarioEmpregado Where HorarioEmpregado.NumeroEmpregado=" & lngNumeroPessoal & " And HorarioEmpregado.DataVigor<='" & Format(dtData, "yyyy-MM-dd") & "' Order By HorarioEmpregado.DataVigor Desc") & ""))
        Assert.Equal(2L, lngHorarioEmp)
    End Sub

    <Fact>
    Public Sub PivotDoResumoMensalDaUmaLinhaPorDia()
        Dim Nbsp As String = ChrW(160)
        Navegador.Exec("Delete From Pessoal Where NumeroEmpregado=9102", "Delete From DiasProcEmpregado Where NumeroEmpregado=9102",
             "Delete From Ponto Where NumeroEmpregado=9102", "Delete From HorasEmpregado Where NumeroEmpregado=9102", "Delete From Faltas Where CodigoFalta=9102",
             "Insert Into Pessoal(NumeroEmpregado, Nome) Values(9102, 'Teste Pivot')",
             "Insert Into DiasProcEmpregado(NumeroEmpregado, Inicio, DiadeSemana) Values(9102, '2024-06-03', 2)",
             "Insert Into Ponto(NumeroEmpregado, Data, DataHoraHorario, OrdemEntradaDia, Anulado, Manual) Values(9102, '2024-06-03', '2024-06-03 08:05', 1, 0, 0)",
             "Insert Into Ponto(NumeroEmpregado, Data, DataHoraHorario, OrdemEntradaDia, Anulado, Manual) Values(9102, '2024-06-03', '2024-06-03 17:30', 2, 0, 1)",
             "Insert Into Ponto(NumeroEmpregado, Data, DataHoraHorario, OrdemEntradaDia, Anulado, Manual) Values(9102, '2024-06-03', '2024-06-03 12:00', 3, -1, 0)",
             "Insert Into HorasEmpregado(NumeroEmpregado, Data, TipoHora, Minutos, Sinal, Horas) Values(9102, '2024-06-03', 0, 450, 1, '1900-01-01 07:30')",
             "Insert Into HorasEmpregado(NumeroEmpregado, Data, TipoHora, Minutos, Sinal, Horas) Values(9102, '2024-06-03', 4, 30, -1, '1900-01-01 00:30')",
             "Insert Into HorasEmpregado(NumeroEmpregado, Data, TipoHora, Minutos, Sinal, CodigoFalta) Values(9102, '2024-06-03', 1, 90, 1, 9102)",
             "Insert Into Faltas(CodigoFalta, Descricao, Abreviatura, TipoFalta) Values(9102, 'Consulta', 'CM', 1)")
        ' 004 rptPontoResumoMensalEmpPagina.10.aspx.cs, with maxPontosDia = 2 and no overtime category
        Dim stWhere As String = "Ponto.Data>='2024-06-01' And Ponto.Data<='2024-06-30' And Ponto.NumeroEmpregado=9102"
        Dim stSQLPontos As String = "SELECT HorasEmpregado.NumeroEmpregado, HorasEmpregado.Data, HorasEmpregado.Horas FROM HorasEmpregado WHERE HorasEmpregado.NumeroEmpregado>= 1 And HorasEmpregado.TipoHora=0 And " & stWhere.Replace("Ponto.", "HorasEmpregado.")
        Dim stWPonto As String = "SELECT HorasEmpregado.NumeroEmpregado, HorasEmpregado.Data, HorasEmpregado.Horas, HorasEmpregado.Sinal FROM HorasEmpregado WHERE HorasEmpregado.NumeroEmpregado>= 1 And HorasEmpregado.TipoHora=4 And " & stWhere.Replace("Ponto.", "HorasEmpregado.")
        Dim stCampos As String = " Pessoal.CentroCusto + Case When Not Pessoal.CentroCusto Is Null Then '-' + (Select Descricao From CentroCusto Where CentroCusto= Pessoal.CentroCusto ) End As [Centro Custo]"
        Dim stMapeamentoPonto As String = "Select * From Ponto Where (Ponto.Anulado=0 Or Ponto.DataHoraHorario Is Null) And " & stWhere
        Dim stSQL As String = "SELECT Dia, Data, [01],[02]"
        stSQL &= ", (Select right('" & Nbsp & "' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),4) + ':' + right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2) AS HFalta"
        stSQL &= " From Faltas INNER JOIN HorasEmpregado ON HorasEmpregado.CodigoFalta=Faltas.CodigoFalta"
        stSQL &= " Where HorasEmpregado.TipoHora=1 And HorasEmpregado.NumeroEmpregado=NumeroEmpregado2 And HorasEmpregado.Data=Data2) As Faltas"
        stSQL &= ", Total, Saldo"
        stSQL &= ", Case When dbo.FaltasAbreviatura(NumeroEmpregado2, Data2) Is Null Then '' else dbo.FaltasAbreviatura(NumeroEmpregado2, Data2) End + Case When dbo.DescJustificacaoExtras(NumeroEmpregado2, Data2) Is Null Then '' Else dbo.DescJustificacaoExtras(NumeroEmpregado2, Data2) End As Obs"
        stSQL &= ", DiadeSemana, NumeroEmpregado2, Data2, Tipo"
        stSQL &= " FROM (SELECT Ponto.NumeroEmpregado As [Núm], Pessoal.Nome, " & stCampos & ","
        stSQL &= " Cast(Ponto.Data As Date) as Dia, Cast(Ponto.Data As Date) as Data, right('0' + ltrim(str(Datepart(Hour, DataHoraHorario))),2) + ':' + right('0' + ltrim(str(Datepart(Minute, DataHoraHorario))),2) + cast(Manual as char)  As DataHoraHorario,"
        stSQL &= " right('0' + ltrim(str(Datepart(Hour, qryHorasEmpregadoNormais.Horas))),2) + ':' + right('0' + ltrim(str(Datepart(Minute, qryHorasEmpregadoNormais.Horas))),2) AS Total,"
        stSQL &= " Case When qryHorasEmpregadoSaldos.Sinal=-1 Then '-' Else '" & Nbsp & "' End + right('0' + ltrim(str(Datepart(Hour, qryHorasEmpregadoSaldos.Horas))),2) + ':' + right('0' + ltrim(str(Datepart(Minute, qryHorasEmpregadoSaldos.Horas))),2)  AS Saldo,"
        stSQL &= " Right('0' + RTrim(Cast(Ponto.OrdemEntradaDia as Char)), 2) As OrdemEntradaDia, DiasProcEmpregado.DiadeSemana,"
        stSQL &= " Ponto.NumeroEmpregado As NumeroEmpregado2, Ponto.Data As Data2, 0 As Tipo"
        stSQL &= " From (CentroCusto RIGHT JOIN DiasProcEmpregado ON CentroCusto.CentroCusto = DiasProcEmpregado.CentroCusto) INNER JOIN"
        stSQL &= " (Pessoal INNER JOIN (( (" & stMapeamentoPonto & ") As Ponto LEFT JOIN (" & stSQLPontos & ") As qryHorasEmpregadoNormais"
        stSQL &= " ON (Ponto.NumeroEmpregado = qryHorasEmpregadoNormais.NumeroEmpregado) AND (Ponto.Data = qryHorasEmpregadoNormais.Data) )"
        stSQL &= " LEFT JOIN (" & stWPonto & ") As qryHorasEmpregadoSaldos ON (Ponto.NumeroEmpregado = qryHorasEmpregadoSaldos.NumeroEmpregado) AND (Ponto.Data = qryHorasEmpregadoSaldos.Data)) ON Pessoal.NumeroEmpregado = Ponto.NumeroEmpregado)"
        stSQL &= " ON (DiasProcEmpregado.Inicio = Ponto.Data) AND (DiasProcEmpregado.NumeroEmpregado = Ponto.NumeroEmpregado)"
        stSQL &= " And " & stWhere
        stSQL &= " ) as s PIVOT ( Min(DataHoraHorario) "
        stSQL &= " FOR OrdemEntradaDia In ([01],[02]) ) AS p "
        stSQL &= " Order By [Núm], Data"
        Dim Ligacao As New LigacaoOLEDB()
        Ligacao.DataAdapter.SelectCommand.CommandText = stSQL
        Dim Tabela As New DataTable()
        Ligacao.DataAdapter.Fill(Tabela)
        Assert.Equal(1, Tabela.Rows.Count)
        Dim Linha As DataRow = Tabela.Rows(0)
        Assert.Equal("Dia,Data,01,02,Faltas,Total,Saldo,Obs,DiadeSemana,NumeroEmpregado2,Data2,Tipo", String.Join(",", Tabela.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)))
        Assert.Equal("08:050", Linha("01"))
        Assert.Equal("17:301", Linha("02"))
        Assert.Equal(Nbsp & "1:30", Linha("Faltas"))
        Assert.Equal("07:30", Linha("Total"))
        Assert.Equal("-00:30", Linha("Saldo"))
        Assert.Equal("CM", Linha("Obs"))
        ' The employee list of the same page: [Núm] alias, grouped and ordered, read back by its name
        Dim tblEmpTemp As DataTable = LigacaoFastOLEDB.FastExecReader("Select [Núm] From (SELECT Ponto.NumeroEmpregado As [Núm], Ponto.Data FROM Ponto Where " & stWhere & ") As PP Where [Núm] Is Not Null Group By [Núm] Order By [Núm]")
        Assert.Equal(9102L, CLng(tblEmpTemp.Rows(0)("Núm")))
        Assert.Equal("Núm", tblEmpTemp.Columns(0).ColumnName)
    End Sub

    <Fact>
    Public Sub AlterTableAddEUpdateComSetQualificado()
        Navegador.Exec("Delete From Objectos Where IdObjecto=9101", "Insert Into Objectos(IdObjecto, TipoObjecto, Descricao) Values(9101, 1, 'Sala.9101')")
        ' 003 pontopessoal.cs: the columns are added once, then filled in
        Dim Existe As Boolean = LigacaoFastOLEDB.FastExecReader("Select Localizacao From Objectos").Columns.Count > 0
        Dim resultado As Long = LigacaoFastOLEDB.FastExecNonQuery("ALTER TABLE Objectos Add Localizacao nVarchar(20) Null, Activo SmallInt;")
        Assert.Equal(If(Existe, 0L, -1L), resultado)
        Assert.True(LigacaoFastOLEDB.FastExecNonQuery("Update Objectos Set Objectos.Localizacao=Objectos.Descricao, Objectos.Activo=-1, Objectos.Numero=Null Where PatIndex('%.%',Objectos.Descricao) > 0") >= 1)
        Assert.Equal("Sala.9101", LigacaoFastOLEDB.FastExecScalar("Select Top 1 Objectos.Localizacao From Objectos Where Objectos.TipoObjecto=1 And Objectos.IdObjecto=9101"))
        Assert.Equal(-1, CInt(LigacaoFastOLEDB.FastExecScalar("Select Objectos.Activo From Objectos Where Objectos.IdObjecto=9101")))
        Navegador.Exec("Delete From Objectos Where IdObjecto=9101")
    End Sub

    <Fact>
    Public Sub ErrosNaoLancamEFuncoesDboExistem()
        Navegador.Exec("Delete From Pessoal Where NumeroEmpregado In (9103, 9104)", "Delete From MeiosMateriaisEntradas Where Entrada In (9103, 9104)", "Delete From MeiosMateriaisEntradasLinhas Where Entrada In (9103, 9104)",
             "Delete From MeiosMateriais Where CodigoMaterial='T9103'",
             "Insert Into Pessoal(NumeroEmpregado, Nome) Values(9103, 'Ana')", "Insert Into Pessoal(NumeroEmpregado, Nome) Values(9104, 'Rui')",
             "Insert Into MeiosMateriais(CodigoMaterial, Descricao, CodigoTipo) Values('T9103', 'Fracção', 7)",
             "Insert Into MeiosMateriaisEntradas(Entrada, Armazem, TipoEntrada, Data, NumeroEmpregado) Values(9104, 'A', 0, '2024-03-01', 9104)",
             "Insert Into MeiosMateriaisEntradas(Entrada, Armazem, TipoEntrada, Data, NumeroEmpregado) Values(9103, 'A', 11, '2024-02-01', 9103)",
             "Insert Into MeiosMateriaisEntradasLinhas(Entrada, Armazem, Contador, CodigoMaterial, Data, Preco) Values(9104, 'A', 1, 'T9103', '2024-03-01', 10)",
             "Insert Into MeiosMateriaisEntradasLinhas(Entrada, Armazem, Contador, CodigoMaterial, Data, Preco) Values(9103, 'A', 1, 'T9103', '2024-02-01', 10)")
        ' 006 RelatorioAnual.3.aspx.vb creates the function with T-SQL on every load: it fails, 0 and no exception
        Dim Sql As String = "CREATE FUNCTION [dbo].[NomeCondominosEntradas](@strCodigoMaterial As VarChar(20), @dtDataInicio Date, @dtDataFim Date) RETURNS VARCHAR(100) AS BEGIN  DECLARE @ResultVar VARCHAR(100) Select @ResultVar = 'x' RETURN @ResultVar  END;"
        Assert.Equal(0L, LigacaoFastOLEDB.FastExecNonQuery(Sql))
        Assert.Equal("Ana ; Rui", LigacaoFastOLEDB.FastExecScalar("Select dbo.NomeCondominosEntradas('T9103', '2024-01-01', '2024-12-31')"))
        ' Scalar: an error, no row and NULL all give Nothing
        Assert.Null(LigacaoFastOLEDB.FastExecScalar("Select Pessoal.Nome From Pessoal Where Pessoal.NumeroEmpregado=Nada"))
        Assert.Null(LigacaoFastOLEDB.FastExecScalar("Select Pessoal.Nome From Pessoal Where Pessoal.NumeroEmpregado=-9103"))
        Assert.Null(LigacaoFastOLEDB.FastExecScalar("Select Pessoal.Oficina From Pessoal Where Pessoal.NumeroEmpregado=9103"))
        ' Reader: 007 Refeicoes.6.aspx.vb compares a smallint flag with true, which fails on SQL Server too
        Dim Tabela As DataTable = LigacaoFastOLEDB.FastExecReader("SELECT FixaTipoRefeicao.TipoRefeicao, FixaTipoRefeicao.Descricao, FixaTipoRefeicao.Activo, FixaTipoRefeicao.HoraInicio, FixaTipoRefeicao.HoraFim FROM FixaTipoRefeicao WHERE FixaTipoRefeicao.Activo=true")
        Assert.NotNull(Tabela)
        Assert.Equal(0, Tabela.Rows.Count)
    End Sub

    <Fact>
    Public Sub ColunasComONomeEscrito()
        ' 006 RelatorioAnual.4.aspx.vb: aliases as written; Select * takes the schema's spelling
        Dim Tabela As DataTable = LigacaoFastOLEDB.FastExecReader("Select Moedas.Moeda As Moeda, Moedas.Descricao As Descrição, Moedas.Simbolo, Moedas.MoedaDefault As Activa From Moedas Order By Moedas.Moeda")
        Assert.Equal("Moeda,Descrição,Simbolo,Activa", String.Join(",", Tabela.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)))
        Tabela = LigacaoFastOLEDB.FastExecReader("Select * From Pessoal Where Pessoal.NumeroEmpregado=-1")
        Assert.Equal("NumeroEmpregado", Tabela.Columns(0).ColumnName)
    End Sub

    <Fact>
    Public Sub OrderByPoeNullPrimeiroAoSubirEUltimoAoDescer()
        ' SQL Server's order: NULL first in an ascending key, last in a descending one
        Dim Tabela As DataTable = LigacaoFastOLEDB.FastExecReader("Select a, b From (Values (1, Null), (Null, 5), (1, 2)) As V(a, b) Order By Coalesce(a, Null), b Desc")
        Assert.Equal("-5;1-2;1-", String.Join(";", Tabela.Rows.Cast(Of DataRow)().Select(Function(r) r("a") & "-" & r("b"))))
    End Sub

    <Theory>
    <InlineData("SELECT TOP 1 Null AS Codigo FROM T UNION SELECT T.Codigo FROM T", "(SELECT Null AS Codigo FROM T LIMIT 1) UNION SELECT T.Codigo FROM T ORDER BY 1 NULLS FIRST")>
    <InlineData("Select * From (Select Top (2) a From t Order By a) As P", "Select * From (Select a From t Order By a NULLS FIRST LIMIT 2) As P")>
    <InlineData("Select [Centro Custo], N'Sé' From t", "Select ""centro custo"", 'Sé' From t")>
    <InlineData("Select Cast(x As Char), Cast(y As datetime), Cast(z As Char(2)) From t", "Select Cast(x As varchar(30)), Cast(y As timestamp), Cast(z As Char(2)) From t")>
    <InlineData("Select datePart(dw, d) From t", "Select datePart('dw', d) From t")>
    <InlineData("ALTER TABLE t Add a bit, b numeric(5,2), c datetime", "ALTER TABLE t Add a smallint, ADD b numeric(5,2), ADD c timestamp")>
    <InlineData("Update t Set t.a=t.b, t.c=(Select Max(u.c) From u) Where t.d=1", "Update t Set a=t.b, c=(Select Max(u.c) From u) Where t.d=1")>
    <InlineData("SELECT '' As Contador, '' As Campo FROM F UNION SELECT OpcoesFiltrosLinhas.Contador, OpcoesFiltrosLinhas.Campo FROM OpcoesFiltrosLinhas", "SELECT 0 As Contador, '' As Campo FROM F UNION SELECT OpcoesFiltrosLinhas.Contador, OpcoesFiltrosLinhas.Campo FROM OpcoesFiltrosLinhas ORDER BY 1 NULLS FIRST, 2 NULLS FIRST")>
    <InlineData("CREATE FUNCTION [dbo].[F](@a Int) RETURNS Int AS BEGIN RETURN (Select Top 1 a From t) END", "CREATE FUNCTION [dbo].[F](@a Int) RETURNS Int AS BEGIN RETURN (Select Top 1 a From t) END")>
    Public Sub Reescrita(ByVal TSql As String, ByVal Esperado As String)
        Assert.Equal(Esperado, TSqlRewriter.Rewrite(TSql))
    End Sub

End Class
