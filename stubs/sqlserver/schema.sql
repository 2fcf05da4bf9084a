-- Stand-in schema for the program's SQL Server database, on PostgreSQL 15: the tables and views the SQL names, and the settings rows the pages need to open.
-- Names are written as the code spells them (unquoted, so PostgreSQL folds them); -1/0 flags are smallint.
-- Tables whose rows the code numbers itself (FuncoesWeb.ProximoNumero) have the primary key that numbering shows, so a repeat is refused as on SQL Server.
-- Columns the code adds itself with Alter Table (sisConfiguracaoRelogios.SincronizarHora/ModeloPush) are left out; Objectos.Localizacao/Activo, which the punch listing reads, are in.

-- Staff, cost centres, workshops
CREATE TABLE Pessoal (NumeroEmpregado integer, Nome varchar(100), CentroCusto varchar(20), Oficina varchar(20), TipoEmpregado integer, TipoRefeicao integer, Refeicao integer);
CREATE TABLE CentroCusto (CentroCusto varchar(20), Descricao varchar(100));
CREATE TABLE Oficinas (Oficina varchar(20), Descricao varchar(100));
CREATE TABLE PessoalCentrosCusto (NumeroEmpregado integer, CentroCusto varchar(20));
CREATE TABLE FixaTipoEmpregados (TipoEmpregado integer, Descricao varchar(100));
CREATE TABLE logUtilizadores (Contador serial, NumeroEmpregado integer, Idioma varchar(20));
CREATE TABLE PermissoesUtilizadores (NumeroEmpregado integer, Opcao integer, Executar smallint, Alterar smallint, Inserir smallint, Apagar smallint, Pessoal smallint, NotPessoal smallint);

-- Settings
CREATE TABLE sisConfiguracaoGeral (Codigo integer, ImprimirLogo integer, DataProximaRefeicao timestamp, NomeEmpresa varchar(100));
CREATE TABLE SisConfiguracao (Codigo integer, DataProximaRefeicao timestamp);
CREATE TABLE CabecalhosRodapes (Codigo integer, ObjectoStream bytea);
CREATE TABLE CoresGrelha (Codigo integer, Descricao varchar(100), Cor integer);
CREATE TABLE Moedas (Moeda varchar(10), Descricao varchar(50), Simbolo varchar(5), MoedaDefault smallint);

-- Punches and computed hours
CREATE TABLE Ponto (NumeroEmpregado integer, Data timestamp, DataHoraHorario timestamp, OrdemEntradaDia integer, Anulado smallint DEFAULT 0, Manual smallint DEFAULT 0, IdObjecto integer);
CREATE TABLE HorasEmpregado (NumeroEmpregado integer, Data timestamp, TipoHora integer, Minutos integer, Sinal smallint, Horas timestamp, CodigoFalta integer, CodigoExtra integer, JustificacaoExtra integer);
CREATE TABLE DiasProcEmpregado (NumeroEmpregado integer, Inicio timestamp, DiadeSemana integer, CentroCusto varchar(20));
CREATE TABLE HorarioEmpregado (NumeroEmpregado integer, DataVigor timestamp, Horario integer);
CREATE TABLE Horarios (Horario integer, MaximoBHMensal timestamp);
CREATE TABLE Faltas (CodigoFalta integer, Descricao varchar(100), Abreviatura varchar(10), TipoFalta integer);
CREATE TABLE JustificacaoExtras (JustificacaoExtra integer, Descricao varchar(100), TipoHora integer, Activa smallint, Valor integer, PRIMARY KEY (JustificacaoExtra));
CREATE TABLE EspecialidadesEscaloes (Escalao integer, Descricao varchar(100), CodigoBancoHoras integer, LimiteHorasTransferirMesSeguinte double precision);
CREATE TABLE FixaTiposHora (TipoHora integer, Descricao varchar(100), Meses integer);
CREATE TABLE FixaRelatorios (Modulo varchar(50), Opcao integer, Numero integer, NumOrdem integer, Descricao varchar(100), DescricaoPortugues varchar(100), NomeRelatorio varchar(100), Activo smallint);
CREATE VIEW qryHorasSemanaisEmpregado AS SELECT Pessoal.NumeroEmpregado, 40::double precision AS HorasSemanais FROM Pessoal;

-- Devices (clocks, documents), their images, clock cards and clock-read events
CREATE TABLE Objectos (IdObjecto integer, TipoObjecto integer, Numero integer, Descricao varchar(100), Localizacao varchar(20), Activo smallint, PRIMARY KEY (IdObjecto));
CREATE TABLE ObjectosImagens (IdObjecto integer, NumeroEmpregado integer, Indice integer, Data timestamp, Descricao varchar(255), ObjectoStream bytea);
CREATE VIEW QryDigitais AS SELECT ObjectosImagens.IdObjecto, ObjectosImagens.NumeroEmpregado, Pessoal.Nome, ObjectosImagens.Indice, ObjectosImagens.Data FROM ObjectosImagens INNER JOIN Pessoal ON Pessoal.NumeroEmpregado = ObjectosImagens.NumeroEmpregado;
CREATE TABLE sisConfiguracaoRelogios (Relogio integer, TipoRelogio integer, EnderecoIP varchar(50), Descricao varchar(100), NumeroSerie varchar(50));
CREATE TABLE ConversaoNumCartaoNumEmp (NumeroCartaoPonto bigint, NumeroEmpregado integer, TipoUtilizador integer, Activo smallint, SincronizarDados smallint, NumeroRelogio integer);
CREATE TABLE sisEventos (Contador integer, NumeroEmpregado integer, Data timestamp, TipoEvento integer, Descricao varchar(255), Status integer, PRIMARY KEY (Contador));
CREATE TABLE sisEventosPessoal (Evento integer, NumeroEmpregado integer);

-- Saved filters (per menu option, Opcao) and their lookup tables
CREATE TABLE Opcoes (Opcao integer, Descricao varchar(100));
CREATE TABLE OpcoesCampos (Opcao integer, Campo varchar(100), Descricao varchar(100), DescricaoPortugues varchar(100), Tipo integer, LookupSql text, Ocultar smallint DEFAULT 0);
CREATE TABLE OpcoesFiltros (Filtro integer, Descricao varchar(100), Opcao integer, Web smallint, NumeroEmpregado integer, FiltroDefault smallint, Ordenacao varchar(100), PRIMARY KEY (Filtro));
CREATE TABLE OpcoesFiltrosLinhas (Filtro integer, Contador integer, Opcao integer, Parenteses1 varchar(20), Campo varchar(100), Condicao integer, Valor varchar(255), Parenteses2 varchar(20), Conjuncao integer, PRIMARY KEY (Filtro, Opcao, Contador));
CREATE TABLE OpcoesFiltrosLinhasValores (Filtro integer, Contador integer, NumeroEmpregado integer, Campo varchar(100), ValorFiltro varchar(255), PesquisarCampo smallint, LinhasPagina integer, PaginacaoPosicao integer, PaginacaoTipo integer, Grelha integer);
CREATE TABLE OpcoesFiltrosDefault (Filtro integer, Opcao integer, NumeroEmpregado integer);
CREATE TABLE FixaFiltrosOperadores (Codigo integer, Descricao varchar(50));
CREATE TABLE FixaFiltrosCondicoes (Codigo integer, Descricao varchar(50));
CREATE TABLE FixaImportacaoTabelas (Opcao integer, CodigoTabela integer, Tabela varchar(50), Descricao varchar(100), DescricaoPortugues varchar(100));
CREATE TABLE FixaOpcoesMenus (OpcaoMenu integer, LinhasPagina integer);
CREATE TABLE VencimentosHora (Codigo integer, Descricao varchar(100));
CREATE TABLE Categorias (Codigo integer, Descricao varchar(100));
CREATE TABLE sisGrupos (Codigo integer, Descricao varchar(100));
CREATE TABLE FixaSubsidios (Codigo integer, Descricao varchar(100));
CREATE TABLE FixaEstadoCivil (CodigoEstadoCivil integer, Descricao varchar(100));
CREATE TABLE CodigosPostais (Codigo varchar(20), Descricao varchar(100));

-- Condominium annual report: items, periods, income (Entradas) and expense (Saidas) movements
CREATE TABLE MeiosMateriais (CodigoMaterial varchar(20), Descricao varchar(100), CodigoTipo integer, CodigoEstrutura varchar(20), ImprimirEtiquetas smallint);
CREATE TABLE MesesAberturaFecho (Ano integer, Mes integer, Situacao integer, Abertura timestamp, DataInicio timestamp, DataFim timestamp);
CREATE TABLE MeiosMateriaisEntradas (Entrada integer, Armazem varchar(20), TipoEntrada integer, Data timestamp, NumeroEmpregado integer, IdObjecto integer, PRIMARY KEY (Entrada, Armazem));
CREATE TABLE MeiosMateriaisEntradasLinhas (Entrada integer, Armazem varchar(20), Contador integer, CodigoMaterial varchar(20), Data timestamp, Preco numeric(18,2), Quantidade double precision, UnidadeMovimentacao integer, PRIMARY KEY (Entrada, Armazem, Contador));
CREATE TABLE MeiosMateriaisSaidas (Saida integer, Armazem varchar(20), TipoSaida integer, Data timestamp, NumeroEmpregado integer, IdObjecto integer, PRIMARY KEY (Saida, Armazem));
CREATE TABLE MeiosMateriaisSaidasLinhas (Saida integer, Armazem varchar(20), UnidadeMovimentacao integer, CodigoMaterial varchar(20), Data timestamp, Preco numeric(18,2), Quantidade double precision);
CREATE TABLE FixaMeiosMateriaisEntradasTipos (TipoEntrada integer, Descricao varchar(100));
CREATE TABLE FixaMeiosMateriaisSaidasTipos (TipoSaida integer, Descricao varchar(100), Activo smallint);

-- Meals
CREATE TABLE FixaTipoRefeicao (TipoRefeicao integer, Descricao varchar(100), Activo smallint, HoraInicio timestamp, HoraFim timestamp);
CREATE TABLE Refeicoes (Refeicao integer, Descricao varchar(100), Abreviatura varchar(20), Valor numeric(18,2), TipoRefeicao integer);
CREATE TABLE RefeicoesUtente (NumeroEmpregado integer, TipoRefeicao integer, Refeicao integer, Data timestamp, DataHora timestamp, Efectuada smallint DEFAULT 0, Anulada smallint DEFAULT 0);
CREATE TABLE Cursos (Curso integer);
CREATE TABLE CursosAccoes (Curso integer, Accao integer);
CREATE TABLE PessoalIefp (NumeroEmpregado integer, Curso integer, Accao integer);

-- Settings rows
INSERT INTO sisConfiguracaoGeral (Codigo, ImprimirLogo, DataProximaRefeicao, NomeEmpresa) VALUES (1, 0, current_date, 'Empresa');
INSERT INTO CentroCusto (CentroCusto, Descricao) VALUES ('1', 'Geral');
INSERT INTO Pessoal (NumeroEmpregado, Nome, CentroCusto) VALUES (1, 'Administrador', '1');
-- Full rights of employee 1 for each option the pages pass to VerificaPermissao (-1 = granted)
INSERT INTO PermissoesUtilizadores (NumeroEmpregado, Opcao, Executar, Alterar, Inserir, Apagar, Pessoal, NotPessoal)
  SELECT 1, o, -1, -1, -1, -1, 0, 0 FROM unnest(ARRAY[15, 40, 63, 95, 100, 102]) AS o;
INSERT INTO Opcoes (Opcao, Descricao) VALUES (120, 'Condomínios relatório anual'), (301, 'Refeições');
INSERT INTO FixaOpcoesMenus (OpcaoMenu, LinhasPagina) VALUES (403, 20), (412, 20);
INSERT INTO FixaImportacaoTabelas (Opcao, CodigoTabela, Tabela, Descricao) VALUES
  (120, 1, 'CentroCusto', 'Centros de custo'), (120, 4, 'VencimentosHora', 'Vencimentos hora'), (120, 5, 'Categorias', 'Categorias'),
  (120, 11, 'Moedas', 'Moedas'), (120, 12, 'OpcoesFiltros', 'Filtros'),
  (301, 8, 'FixaTipoEmpregados', 'Tipo Empregados'), (301, 12, 'OpcoesFiltros', 'Filtros'), (301, 2, 'Refeicoes', 'Refeições'), (301, 3, 'FixaTipoRefeicao', 'Tipo Refeição');
-- Filter fields: Tipo 1 number, 2 date, 3 text
INSERT INTO OpcoesCampos (Opcao, Campo, Descricao, Tipo) VALUES
  (120, 'Ano', 'Ano', 1), (301, 'NumeroEmpregado', 'Número', 1), (301, 'Nome', 'Nome', 3), (301, 'Data', 'Data', 2),
  (15, 'Pessoal.NumeroEmpregado', 'Número', 1), (15, 'Pessoal.Nome', 'Nome', 3);
-- Operators (OpcoesFiltrosLinhas.Condicao) and conjunctions (OpcoesFiltrosLinhas.Conjuncao)
INSERT INTO FixaFiltrosOperadores (Codigo, Descricao) VALUES (1, '='), (2, '<>'), (3, '>'), (4, '<'), (5, '>='), (6, '<='), (7, 'Semelhante');
INSERT INTO FixaFiltrosCondicoes (Codigo, Descricao) VALUES (1, 'And'), (2, 'Or');
INSERT INTO CoresGrelha (Codigo, Descricao, Cor) VALUES
  (0, 'Cor 0', 16777215), (-1, 'Cor -1', 16777215), (-2, 'Ponto p/ Falha de Picagem', 16777215), (-3, 'Cor -3', 16777215), (-4, 'Cor -4', 16777215),
  (-5, 'Cor -5', 16777215), (-6, 'Cor -6', 16777215), (-7, 'Cor -7', 16777215), (-8, 'Cor -8', 16777215);
INSERT INTO FixaTiposHora (TipoHora, Descricao) VALUES (6, 'Banco de horas');
INSERT INTO sisConfiguracaoRelogios (Relogio, TipoRelogio, EnderecoIP, Descricao) VALUES (1, 1, '127.0.0.1', 'Relógio ZK');
INSERT INTO Moedas (Moeda, Descricao, Simbolo, MoedaDefault) VALUES ('EUR', 'Euro', '€', -1);
-- The condominium report's year filter (Opcao 120): one line on Ano that asks for its value
INSERT INTO OpcoesFiltros (Filtro, Descricao, Opcao, Web, FiltroDefault) VALUES (120, 'Ano', 120, -1, 0);
INSERT INTO OpcoesFiltrosLinhas (Filtro, Contador, Opcao, Campo, Condicao, Valor) VALUES (120, 1, 120, 'Ano', 1, '?');
UPDATE OpcoesCampos SET LookupSql = 'Select Distinct Ano, ''Exercício'' As Descricao From MesesAberturaFecho Order By Ano' WHERE Opcao = 120 AND Campo = 'Ano';
-- Its items (CodigoTipo 7 owners' fees, 9 payments, 10 term deposits), so that movements can be entered
INSERT INTO MeiosMateriais (CodigoMaterial, Descricao, CodigoTipo, ImprimirEtiquetas) VALUES ('Q1', 'Quotas', 7, 1), ('L1', 'Limpeza', 1, 2), ('S1', 'Seguro', 9, 3), ('D1', 'Depósito a prazo', 10, 4);
-- UNION without ORDER BY: sort rather than hash, so rows come out in column order as SQL Server's sort-based UNION gives them (totals rows last)
ALTER DATABASE "Ponto" SET enable_hashagg = off;
-- Meal types (the booking picks 1, 2 or 3 by the hour, by these names) and a few meals of each
INSERT INTO FixaTipoRefeicao (TipoRefeicao, Descricao, Activo) VALUES (1, 'Pequeno Almoço', 1), (2, 'Almoço', 1), (3, 'Jantar', 1);
INSERT INTO Refeicoes (Refeicao, Descricao, Abreviatura, Valor, TipoRefeicao) VALUES
  (1, 'Pequeno almoço', 'P. almoço', 2, 1), (2, 'Prato de carne', 'Carne', 5, 2), (3, 'Prato de peixe', 'Peixe', 5, 2), (4, 'Jantar', 'Jantar', 5, 3);
