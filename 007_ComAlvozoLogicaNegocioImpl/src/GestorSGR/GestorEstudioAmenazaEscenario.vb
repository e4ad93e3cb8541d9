Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Namespace GestorSGR
    ''' <summary>
    ''' Relación de una amenaza del estudio con los escenarios donde ocurre.
    ''' </summary>
    Public Class GestorEstudioAmenazaEscenario
        Private Shared instance As GestorEstudioAmenazaEscenario = Nothing

        Private Sub New()

        End Sub

        Public Shared Function getInstance() As GestorEstudioAmenazaEscenario
            If IsNothing(instance) Then
                instance = New GestorEstudioAmenazaEscenario()
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Una fila marcada y sin id se inserta; una con id y ya no marcada se borra. Usa la
        ''' transacción de db, que no se cierra aquí.
        ''' </summary>
        Public Sub GuardarRelacionAmenazaEscenario(ByVal dsEstudioAmenazaEscenario As DsEstudioAmenazaEscenario, ByVal db As IDataBase)
            Dim dao As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
            For Each fila As DsEstudioAmenazaEscenario.TblEstudioAmenazaEscenarioRow In dsEstudioAmenazaEscenario.TblEstudioAmenazaEscenario
                Dim id As Integer = 0
                If Not fila.IsidEstudioAmenazaEscenarioNull Then id = fila.idEstudioAmenazaEscenario
                Dim seleccionado As Boolean = fila.IsseleccionadoNull OrElse fila.seleccionado
                If seleccionado And id = 0 Then
                    fila.idEstudioAmenazaEscenario = dao.InsertarEstudioAmenazaEscenario(fila, db)
                ElseIf Not seleccionado And id <> 0 Then
                    dao.EliminarEstudioAmenazaEscenario(id, db)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Escenarios del estudio; las filas con idEstudioAmenazaEscenario distinto de 0 son las ya
        ''' relacionadas con la amenaza.
        ''' </summary>
        Public Function ConsultarEscenariosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudio As Integer) As DsEstudioAmenazaEscenario
            Dim dao As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
            Return dao.ConsultarEscenariosAmenaza(idEstudioAmenaza, idEstudio)
        End Function

        Public Function ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenario(ByVal idEstudioAmenaza As Integer, ByVal idEstudioEscenario As Integer) As DsEstudioAmenazaEscenario
            Dim dao As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
            Return dao.ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenario(idEstudioAmenaza, idEstudioEscenario)
        End Function
    End Class
End Namespace
