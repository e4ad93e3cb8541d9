Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Namespace GestorSGR
    ''' <summary>
    ''' Relación de una amenaza del estudio con las áreas organizacionales donde ocurre.
    ''' </summary>
    Public Class GestorEstudioAmenazaArea
        Private Shared instance As GestorEstudioAmenazaArea = Nothing

        Private Sub New()

        End Sub

        Public Shared Function getInstance() As GestorEstudioAmenazaArea
            If IsNothing(instance) Then
                instance = New GestorEstudioAmenazaArea()
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Una fila marcada y sin id se inserta; una con id y ya no marcada se borra. Usa la
        ''' transacción de db, que no se cierra aquí.
        ''' </summary>
        Public Sub GuardarRelacionAmenazaArea(ByVal dsEstudioAmenazaArea As DsEstudioAmenazaArea, ByVal db As IDataBase)
            Dim dao As IDaoEstudioAmenazaArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaArea), IDaoEstudioAmenazaArea)
            For Each fila As DsEstudioAmenazaArea.TblEstudioAmenazaAreaRow In dsEstudioAmenazaArea.TblEstudioAmenazaArea
                Dim id As Integer = 0
                If Not fila.IsidEstudioAmenazaAreaNull Then id = fila.idEstudioAmenazaArea
                Dim seleccionado As Boolean = fila.IsseleccionadoNull OrElse fila.seleccionado
                If seleccionado And id = 0 Then
                    fila.idEstudioAmenazaArea = dao.InsertarEstudioAmenazaArea(fila, db)
                ElseIf Not seleccionado And id <> 0 Then
                    dao.EliminarEstudioAmenazaArea(id, db)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Áreas del estudio; las filas con idEstudioAmenazaArea distinto de 0 son las ya
        ''' relacionadas con la amenaza.
        ''' </summary>
        Public Function ConsultarAreasAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEstudio As Integer) As DsEstudioAmenazaArea
            Dim dao As IDaoEstudioAmenazaArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaArea), IDaoEstudioAmenazaArea)
            Return dao.ConsultarAreasAmenaza(idEstudioAmenaza, idEstudio)
        End Function
    End Class
End Namespace
