Option Strict On
Option Explicit On


Partial Public Class Refeicoes
    Inherits System.Web.UI.Page


End Class
