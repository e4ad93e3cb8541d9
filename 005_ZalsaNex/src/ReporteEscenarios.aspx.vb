Imports Com.Alvozo.Reportes
Imports LogicaNegocio

Public Class ReporteEscenarios
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            'Hace una instancia del reporte
            Dim rep As Com.Alvozo.Reportes.ReporteEscenarios = CType(rvEscenarios.Report, Com.Alvozo.Reportes.ReporteEscenarios)

            'Si el id de la empresa no es nulo
            If Not IsNothing(Request("IdEmpresa")) Then

                'El reporte iguala el id de la empresa al id de la empresa que se manda por parametro
                rep.IdEmpresa = Request("IdEmpresa")

                'Si el tipo de escenario no es nulo
                If Not IsNothing(Request("IdTipoEscenario")) Then

                    'El reporte igual el id_tipo de escenario al id_tipo_escenario que se mando por parametro
                    rep.IdTipoEscenario = Request("IdTipoEscenario")
                End If

                'Si el estudio es diferente de Nulo
                If Not IsNothing(Request("idEstudio")) Then

                    'El reporte iguala el id_estudio al id_estudio que se mando por parametro
                    rep.IdEstudio = Request("IdEstudio")
                End If


            End If

            'Hace las instancias del objeto audap encabezado y pone su propiedad al master
            If Not IsNothing(Request("modulo")) Then
                Dim audap As EncabezadoAudap = Me.Master
                Dim url As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
                'Llama a la funcion de cargar menu y le manda los valores por parametro
                audap.CargarMenu("0404", 8, url, Request("idEstudio"), Request("idEmpresa"))
                'Llama a la funcion de rutapagina y le manda los parametros
                audap.RutaPagina("0404010102", url)
            Else
                Dim audap As EncabezadoAudap = Me.Master
                Dim url As String = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario")
                'Esta funcion se encarga de cargar el menu, userandolas instancias del objeto audap encabezado
                audap.CargarMenu("0403", 8, url, 0, Request("IdEmpresa"))
                'Llama a la funcion de Ruta pagina mandando los parametros
                audap.RutaPagina("0403020201", url)
            End If

        End If
    End Sub

End Class
