' Holds the page-wide state of this partial page class: holiday and filter buffers, date-range
' bounds, permission objects and list-index constants, with no logic beyond an empty constructor.
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class Refeicoes
    Inherits System.Web.UI.Page

    Public intEsta_Opcao As Integer = 301
    ''' <summary>
    ''' All eight names share the single As Long clause, so each is a Long, not only the last.
    ''' </summary>
    Public intCor0, intCor1, intCor2, intCor3, intCor4, intCor5, intCor6, intCor7 As Long

    Public Const MAX_FERIADOS As Integer = 50
    ''' <summary>
    ''' VB array bounds are upper limits, so each holiday array has 51 rows (0 to 50) by 2 columns
    ''' (0 and 1).
    ''' </summary>
    Public Feriados(MAX_FERIADOS, 1) As Object
    Public FeriadosDescricao(MAX_FERIADOS, 1) As String
    Public intTotFeriados As Integer
    ''' <summary>
    ''' An upper bound of 6 gives seven slots, indices 0 to 6.
    ''' </summary>
    Public FiltroValores(6) As String
    Public strSqlFiltro As String

    Public PermissoesPorCC As Boolean

    Public dtDataIniFiltro As DateTime
    Public dtDataFimFiltro As DateTime
    Public strFiltroData As String

    Public Exportacao As New LordaVex.FuncoesWeb.StringWriter

    Private login As New LordaVex.Classes.login
    Private permissoes As New LordaVex.Classes.Permissoes
    ''' <summary>
    ''' This is a separate instance from permissoes, so neither shares the other's state.
    ''' </summary>
    Private permissoesTabelasAuxiliares As New LordaVex.Classes.Permissoes

    Private maxPontosDia As Integer

    'CONSTANTES PARA OS INDEX DO ARRAYLIST
    Public Const IndexDataRegisto As Integer = 5
    Public Const IndexDataRefeicao As Integer = 7
    Public Const IndexTipoRefeicao As Integer = 11

    Public Const IndexRefeicoesNumeroEmpregado As Integer = 1
    Public Const IndexRefeicoesData As Integer = 3
    Public Const IndexRefeicoesProximaRefeicao As Integer = 5
    Public Const IndexRefeicoesAnular As Integer = 6
    Public Const IndexRefeicoesRefeicao As Integer = 7
    Public Const IndexRefeicoesDataHora As Integer = 8

    ''' <summary>
    ''' The value 9 appears three times in this group, so each constant is meaningful only against
    ''' its own list.
    ''' </summary>
    Public Const IndexRefeicoesAnulada As Integer = 9

    Public Const IndexTabelasAuxiliaresTipoRefeicao As Integer = 9
    Public Const IndexTabelasAuxiliaresActivo As Integer = 10

    Public Const IndexFiltrosFiltro As Integer = 3
    Public Const IndexFiltrosCamposFiltro As Integer = 6
    Public Const IndexFiltrosCamposCampo As Integer = 8
    Public Const IndexFiltrosCamposContador As Integer = 9

    Public Const IndexFiltrosCamposgrdFiltro As Integer = 10
    Public Const IndexFiltrosCamposgrdCampo As Integer = 12
    Public Const IndexFiltrosCamposgrdContador As Integer = 13

    ''' <summary>
    ''' The field initializers above run as part of this constructor, after the base page
    ''' constructor.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
