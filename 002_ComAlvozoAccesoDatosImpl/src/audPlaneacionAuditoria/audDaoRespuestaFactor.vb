' Reads and writes the possible answers of a risk factor, which RespuestaFactor stores with a
' description and a weight. Each lookup method resolves its own IDataBase, runs one parameterized
' SELECT and merges the first result table into a typed dataset; the maximum-weight query returns
' a scalar instead. The save methods take the IDataBase from the caller and open no transaction
' themselves, so they run inside whatever transaction the caller started on it.
' GuardarRespuestaFactor chooses between the private insert and update paths based on the id in
' the dataset's first row.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria


Namespace audPlaneacionAuditoria
    ''' <summary>
    ''' Holds no fields; every call builds its own command and parameters.
    ''' </summary>
    Public Class audDaoRespuestaFactor
        Implements IaudDaoRespuestaFactor

        ''' <summary>
        ''' Returns all answers of one risk factor; the Object parameter is handed to CmdParameter
        ''' without conversion.
        ''' </summary>
        Public Function ConsultarRespuestaFactorPorIdfactor(ByVal idFactorriesgo As Object) As DsRespuestaFactor Implements IaudDaoRespuestaFactor.ConsultarRespuestaFactorPorIdfactor
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim CMD As String = "SELECT * FROM RespuestaFactor WHERE idFactorriesgo = @idFactorriesgo"


            Dim Datos As New DsRespuestaFactor
            Dim Ds As New DataSet
            Dim args(0) As CmdParameter
            args(0) = New CmdParameter("@idFactorriesgo", idFactorriesgo)

            db.ExecuteQuery(Ds, CMD, CommandType.Text, args)

            Datos.TblRespuestaFactor.Merge(Ds.Tables(0))
            Return Datos

        End Function
        ''' <summary>
        ''' Runs the same lookup by answer id as ConsultarRespuestaFactorPorIdRespuestaFactor, but
        ''' merges the result into a DsRespuestaFactorInterna for callers that work with that
        ''' dataset type.
        ''' </summary>
        Public Function ConsultarRespuestaFactorPorIdRespuestaFactorInterna(ByVal idRespuestaFactor As Object) As DsRespuestaFactorInterna Implements IaudDaoRespuestaFactor.ConsultarRespuestaFactorPorIdRespuestaFactorInterna
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim CMD As String = "SELECT * FROM RespuestaFactor WHERE idRespuestaFactor = @idRespuestaFactor"


            Dim Datos As New Com.Alvozo.LogicaNegocio.DsRespuestaFactorInterna
            Dim Ds As New DataSet
            Dim args(0) As CmdParameter
            args(0) = New CmdParameter("@idRespuestaFactor", idRespuestaFactor)

            db.ExecuteQuery(Ds, CMD, CommandType.Text, args)

            Datos.TblRespuestaFactor.Merge(Ds.Tables(0))
            Return Datos

        End Function

        ''' <summary>
        ''' Runs the same query as ConsultarRespuestaFactorPorIdfactor, but takes the factor id
        ''' typed as Integer.
        ''' </summary>
        Public Function ConsultarRespuestasPorFactorRiesgo(ByVal idFactorRiesgo As Integer) As LogicaNegocio.DsRespuestaFactor Implements IaudDaoRespuestaFactor.ConsultarRespuestasPorFactorRiesgo
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim CMD As String = "SELECT * FROM RespuestaFactor WHERE idFactorRiesgo = @idFactorRiesgo"

            Dim Datos As New DsRespuestaFactor
            Dim Ds As New DataSet
            Dim args(0) As CmdParameter
            args(0) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)

            db.ExecuteQuery(Ds, CMD, CommandType.Text, args)

            Datos.TblRespuestaFactor.Merge(Ds.Tables(0))
            Return Datos
        End Function

        ''' <summary>
        ''' Finds the answers of the factor whose description equals the given text under the
        ''' database's text comparison; callers can test the row count to learn whether that
        ''' description already exists for the factor.
        ''' </summary>
        Public Function ConsultarRespuestaPorDescripcionAndFactorValidarNombre(ByVal descripcionRespuesta As String, ByVal idFactorRiesgo As Integer) As DsRespuestaFactor Implements IaudDaoRespuestaFactor.ConsultarRespuestaPorDescripcionAndFactorValidarNombre
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim CMD As String = "SELECT * FROM RespuestaFactor WHERE idFactorRiesgo = @idFactorRiesgo AND descripcionRespuesta = @descripcionRespuesta"

            Dim Datos As New DsRespuestaFactor
            Dim Ds As New DataSet
            Dim args(1) As CmdParameter
            args(0) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)
            args(1) = New CmdParameter("@descripcionRespuesta", descripcionRespuesta)

            db.ExecuteQuery(Ds, CMD, CommandType.Text, args)

            Datos.TblRespuestaFactor.Merge(Ds.Tables(0))
            Return Datos
        End Function

        ''' <summary>
        ''' Only row 0 of TblRespuestaFactor is saved. A null, zero or negative id goes to
        ''' InsertarRespuestaFactor, and a positive id goes to ActualizarRespuestaFactor. For
        ''' example, a new row without an id is inserted, while a row loaded with id 12 is updated
        ''' in place. An empty table makes the row index throw.
        ''' </summary>
        Public Function GuardarRespuestaFactor(ByVal respuesta As LogicaNegocio.DsRespuestaFactor, ByVal db As IDataBase) As Integer Implements IaudDaoRespuestaFactor.GuardarRespuestaFactor

            If Not respuesta.TblRespuestaFactor(0).IsidRespuestaFactorNull Then
                If respuesta.TblRespuestaFactor(0).idRespuestaFactor > 0 Then
                    Return ActualizarRespuestaFactor(respuesta, db)
                Else
                    Return InsertarRespuestaFactor(respuesta, db)
                End If
            Else
                Return InsertarRespuestaFactor(respuesta, db)
            End If
        End Function

        Private Function InsertarRespuestaFactor(ByVal respuesta As LogicaNegocio.DsRespuestaFactor, ByVal db As IDataBase) As Integer
            ' The INSERT and SELECT SCOPE_IDENTITY() run as one batch, so the returned value is
            ' the identity generated by this insert in the same scope; the vbTab characters only
            ' act as whitespace in the SQL text.
            Dim CMD As String = "INSERT INTO RespuestaFactor " & _
                                 "(" & vbTab & "idFactorRiesgo," & _
                                 vbTab & "descripcionRespuesta," & _
                                 vbTab & "pesoRespuesta)" & _
                                 " VALUES" & _
                                 "(@idFactorRiesgo," & _
                                 vbTab & "@descripcionRespuesta," & _
                                 vbTab & "@pesoRespuesta);" & _
                                 " SELECT SCOPE_IDENTITY();"

            Dim args(2) As CmdParameter
            args(0) = New CmdParameter("@idFactorRiesgo", respuesta.TblRespuestaFactor(0).idFactorRiesgo)
            args(1) = New CmdParameter("@descripcionRespuesta", respuesta.TblRespuestaFactor(0).descripcionRespuesta)
            args(2) = New CmdParameter("@pesoRespuesta", respuesta.TblRespuestaFactor(0).pesoRespuesta)

            Dim idGenerado As Integer
            ' The new id is written back into row 0, so afterwards the dataset holds the saved key
            ' and a later GuardarRespuestaFactor call on it takes the update path.
            idGenerado = CInt(db.ExecuteScalar(CMD, CommandType.Text, args))

            respuesta.TblRespuestaFactor(0).idRespuestaFactor = idGenerado
            Return idGenerado
        End Function

        ''' <summary>
        ''' Overwrites the factor, description and weight of the row with the given id and returns
        ''' that id; if no row has the id, nothing changes and the id is still returned.
        ''' </summary>
        Private Function ActualizarRespuestaFactor(ByVal respuesta As LogicaNegocio.DsRespuestaFactor, ByVal db As IDataBase) As Integer
            Dim CMD As String = "UPDATE RespuestaFactor SET " & _
                                    "idFactorRiesgo = @idFactorRiesgo," & _
                                 " descripcionRespuesta = @descripcionRespuesta," & _
                                 " pesoRespuesta = @pesoRespuesta" & _
                                 " WHERE idRespuestaFactor = @idRespuestaFactor"

            Dim args(3) As CmdParameter
            args(0) = New CmdParameter("@idRespuestaFactor", respuesta.TblRespuestaFactor(0).idRespuestaFactor)
            args(1) = New CmdParameter("@idFactorRiesgo", respuesta.TblRespuestaFactor(0).idFactorRiesgo)
            args(2) = New CmdParameter("@descripcionRespuesta", respuesta.TblRespuestaFactor(0).descripcionRespuesta)
            args(3) = New CmdParameter("@pesoRespuesta", respuesta.TblRespuestaFactor(0).pesoRespuesta)

            db.ExecuteCommand(CMD, CommandType.Text, args)

            Return respuesta.TblRespuestaFactor(0).idRespuestaFactor

        End Function

        ''' <summary>
        ''' Updates only the weight of one answer row, leaving its description and factor untouched,
        ''' and returns the row's id boxed as Object.
        ''' </summary>
        Public Function GuardarPesosRespuestaPorFactor(ByVal fila As LogicaNegocio.DsRespuestaFactor.TblRespuestaFactorRow, ByVal db As IDataBase) As Object Implements IaudDaoRespuestaFactor.GuardarPesosRespuestaPorFactor
            Dim CMD As String = "UPDATE RespuestaFactor SET " & _
                                 "pesoRespuesta = @pesoRespuesta" & _
                                 " WHERE idRespuestaFactor = @idRespuestaFactor"

            Dim args(1) As CmdParameter
            args(0) = New CmdParameter("@pesoRespuesta", fila.pesoRespuesta)
            args(1) = New CmdParameter("@idRespuestaFactor", fila.idRespuestaFactor)

            db.ExecuteCommand(CMD, CommandType.Text, args)

            Return fila.idRespuestaFactor
        End Function


        ''' <summary>
        ''' Returns the answer rows with that id in a DsRespuestaFactor; an unknown id leaves the
        ''' table empty.
        ''' </summary>
        Public Function ConsultarRespuestaFactorPorIdRespuestaFactor(ByVal idRespuestaFactor As Object) As LogicaNegocio.DsRespuestaFactor Implements IaudDaoRespuestaFactor.ConsultarRespuestaFactorPorIdRespuestaFactor
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim CMD As String = "SELECT * FROM RespuestaFactor WHERE idRespuestaFactor = @idRespuestaFactor"


            Dim Datos As New DsRespuestaFactor
            Dim Ds As New DataSet
            Dim args(0) As CmdParameter
            args(0) = New CmdParameter("@idRespuestaFactor", idRespuestaFactor)

            db.ExecuteQuery(Ds, CMD, CommandType.Text, args)

            Datos.TblRespuestaFactor.Merge(Ds.Tables(0))
            Return Datos
        End Function

        ''' <summary>
        ''' Returns the highest answer weight of the factor. MAX over a factor with no answers
        ''' yields NULL, which arrives as DBNull and is turned into 0; the Nothing test covers an
        ''' ExecuteScalar call that returns Nothing.
        ''' </summary>
        Public Function ConsultarPuntajeMaximoPosibleParaFactorUnicaRespuesta(ByVal idFactorRiesgo As Integer) As Integer Implements IaudDaoRespuestaFactor.ConsultarPuntajeMaximoPosibleParaFactorUnicaRespuesta
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

            Dim CMD As String = "SELECT MAX(pesoRespuesta) FROM RespuestaFactor WHERE idFactorRiesgo = @idFactorRiesgo"



            Dim args(0) As CmdParameter
            args(0) = New CmdParameter("@idFactorRiesgo", idFactorRiesgo)

            Dim maximo As Object = db.ExecuteScalar(CMD, CommandType.Text, args)
            If maximo Is Nothing OrElse IsDBNull(maximo) Then Return 0
            ' CInt rounds any fractional weight to the nearest integer with ties going to even, so
            ' a maximum of 2.5 is returned as 2.
            Return CInt(maximo)
        End Function
    End Class
End Namespace
