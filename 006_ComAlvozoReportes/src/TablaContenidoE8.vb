' A Telerik report that copies its level code into the "IdNivel" report parameter whenever the
' property is set. Its shared functions return localized captions from the Idioma resources, and
' the three step functions choose a caption by level code.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Expressions


Partial Public Class TablaContenidoE8
    Inherits Telerik.Reporting.Report
    Private _idNivel As String
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Property IdNivel() As String
        Get
            Return _idNivel
        End Get
        Set(ByVal value As String)
            ' The report parameter is written before the backing field, so if that write throws,
            ' _idNivel keeps its previous value.
            InicializarNivel(value)
            Me._idNivel = value
        End Set

    End Property
    Protected Sub InicializarNivel(ByVal IdNivel As String)
        Me.ReportParameters("IdNivel").Value = IdNivel
    End Sub
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function TablaContenido() As String
        Return My.Resources.Idioma.TabladeContenido
    End Function
    ''' <summary>
    ''' Only "P5", "P6" and "P7" match; any other code, including Nothing, returns an empty string.
    ''' </summary>
    Public Shared Function PasoUno(ByVal IdNivel As String) As String
        Dim valor As String = ""
        If IdNivel = "P5" Then
            valor = My.Resources.Idioma.Paso1E8CI
        ElseIf IdNivel = "P6" Then
            valor = My.Resources.Idioma.Paso1E8PC
        ElseIf IdNivel = "P7" Then
            valor = My.Resources.Idioma.Paso1E8PS
        End If

        Return valor
    End Function
    ''' <summary>
    ''' Uses the same three-code mapping as PasoUno, for the second step's caption.
    ''' </summary>
    Public Shared Function PasoDos(ByVal IdNivel As String) As String
        Dim valor As String = ""
        If IdNivel = "P5" Then
            valor = My.Resources.Idioma.Paso2E8CI
        ElseIf IdNivel = "P6" Then
            valor = My.Resources.Idioma.Paso2E8PC
        ElseIf IdNivel = "P7" Then
            valor = My.Resources.Idioma.Paso2E8PS
        End If

        Return valor
    End Function
    ''' <summary>
    ''' Uses the same mapping again, for the third step's caption.
    ''' </summary>
    Public Shared Function PasoTres(ByVal IdNivel As String) As String
        Dim valor As String = ""
        If IdNivel = "P5" Then
            valor = My.Resources.Idioma.Paso3E8CI
        ElseIf IdNivel = "P6" Then
            valor = My.Resources.Idioma.Paso3E8PC
        ElseIf IdNivel = "P7" Then
            valor = My.Resources.Idioma.Paso3E8PS
        End If

        Return valor
    End Function

End Class
