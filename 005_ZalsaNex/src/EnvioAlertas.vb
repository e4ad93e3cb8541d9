' Lo que comparten las páginas de envío de alertas (EstadisticasRecomendaciones y su copia
' EstadisticasHallazgosAuditoria): el rango de fechas de la empresa, las etapas con seguimiento y
' la dirección del reporte elegido.
Public Module EnvioAlertas

    ' El rango de fechas guardado de la empresa y las etapas con seguimiento (040405 a 040407)
    Public Sub CargarRangoFechasyEtapas(ByVal idEmpresa As Integer, ByVal txtFechainicial As TextBox, ByVal txtFechaFinal As TextBox, ByVal drpEtapa As DropDownList)
        Dim daoEnvioCorreos As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEnvioCorreos()
        Dim dsRangos As DataSet = daoEnvioCorreos.ConsultarRangosDefechaporEmpresa(idEmpresa)
        If dsRangos.Tables(0).Rows.Count > 0 Then
            txtFechainicial.Text = CDate(dsRangos.Tables(0).Rows(0)("FechaInicial")).ToShortDateString()
            txtFechaFinal.Text = CDate(dsRangos.Tables(0).Rows(0)("FechaFinal")).ToShortDateString()
        End If
        drpEtapa.DataSource = daoEnvioCorreos.consultarIdMenuEtapasSeguimiento().Tables(0)
        drpEtapa.DataTextField = "descripcionLista"
        drpEtapa.DataValueField = "idMenu"
        drpEtapa.DataBind()
    End Sub

    ' Guarda el rango de fechas de la empresa: lo inserta la primera vez y lo actualiza después
    Public Sub GuardarRangoFechas(ByVal idEmpresa As Integer, ByVal fechaInicial As Date, ByVal fechaFinal As Date)
        Dim daoEnvioCorreos As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEnvioCorreos()
        If daoEnvioCorreos.ConsultarRangosDefechaporEmpresa(idEmpresa).Tables(0).Rows.Count = 0 Then
            daoEnvioCorreos.InsertarRangoFechaInicial(fechaInicial, fechaFinal, idEmpresa)
        Else
            daoEnvioCorreos.ActualizarRangoFecha(fechaInicial, fechaFinal, idEmpresa)
        End If
    End Sub

    ' Responsables de implantar (RI) y auditores asignados (AA): el reporte elegido ("1" por vencer,
    ' si no los correos enviados) de la etapa elegida
    Public Function RutaReporte(ByVal request As HttpRequest, ByVal reporteElegido As String, ByVal paginaPorVencer As String, ByVal paginaCorreosEnviados As String, ByVal etapa As String, ByVal tipoResponsabilidad As String) As String
        Dim pagina As String = If(reporteElegido = "1", paginaPorVencer, paginaCorreosEnviados)
        Return "~/" & pagina & ".aspx?IdEmpresa=" & request("IdEmpresa") & "&idUsuario=" & request("idUsuario") _
            & "&Etapa=" & etapa & "&TipoResponsabilidad=" & tipoResponsabilidad
    End Function

End Module
