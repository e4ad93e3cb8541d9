' Reads and writes rows of the AplicacionComputador table through an IDataBase service that each
' method fetches from LocalizadorAccesoDatos, and every value is passed as a CmdParameter rather
' than placed in the SQL text. Queries fill a new DataSet whose first table holds the matching
' rows, while the writes return scalar results converted to strings. GuardarAplicacionComputador
' calls ExisteAplicacionComputador first, so saving is keyed on the exact application name: when
' that name already exists, its stored id is returned and no insert is made.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Com.Alvozo.AccesoDatos

Namespace ConfiguracionEmpresa
    Public Class DaoAplicacionComputador

        Public Function ListarAplicacionComputador(ByVal idAplicacion As String) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As DataSet
            Dim cmds() As CmdParameter
            Dim query As String
            query = "SELECT * FROM AplicacionComputador WHERE idAplicacionComputador = IsNull(@idAplicacionComputador, idAplicacionComputador)"

            ReDim cmds(0)
            If idAplicacion = "" Then
                cmds(0) = New CmdParameter("@idAplicacionComputador", DBNull.Value)
            Else
                cmds(0) = New CmdParameter("@idAplicacionComputador", idAplicacion)
            End If

            ds = New DataSet
            db.ExecuteQuery(ds, query, CommandType.Text, cmds)

            Return ds
        End Function

        ''' <summary>
        ''' Returns an id as text either way. If a row named 'Nomina' already exists, its
        ''' idAplicacionComputador is returned and objetivo, tipo, datos and idEmpresa are ignored.
        ''' Otherwise a new row is inserted and its identity is returned.
        ''' </summary>
        Public Function GuardarAplicacionComputador(ByVal nombre As String, ByVal objetivo As String, ByVal tipo As String, ByVal datos As String, ByVal idEmpresa As Integer) As String
            Dim ds As DataSet = ExisteAplicacionComputador(nombre)
            If ds.Tables(0).Rows.Count > 0 Then
                Return CStr(ds.Tables(0).Rows(0)("idAplicacionComputador"))
            Else
                Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
                Dim cmds() As CmdParameter
                Dim query As String
                ' SCOPE_IDENTITY() in the same batch reads the identity generated by this INSERT
                ' in this scope, so ExecuteScalar yields the new key and not one from an insert in
                ' another session.
                query = "INSERT INTO AplicacionComputador (nombreAplicativo, objetivoAplicacion, tipoProcesamiento, datosAplicativo, idEmpresa) " & _
                        "VALUES (@nombreAplicativo, @objetivoAplicacion, @tipoProcesamiento, @datosAplicativo, @idEmpresa); SELECT SCOPE_IDENTITY()"

                ReDim cmds(4)
                cmds(0) = New CmdParameter("@nombreAplicativo", nombre)
                cmds(1) = New CmdParameter("@objetivoAplicacion", objetivo)
                cmds(2) = New CmdParameter("@tipoProcesamiento", tipo)
                cmds(3) = New CmdParameter("@datosAplicativo", datos)
                cmds(4) = New CmdParameter("@idEmpresa", idEmpresa)

                Return CStr(db.ExecuteScalar(query, CommandType.Text, cmds))
            End If

        End Function

        ''' <summary>
        ''' idEmpresa is not in the SET list, so an update never moves an application to another
        ''' company. The returned value is whatever ExecuteNonQuery gives, converted with CStr.
        ''' </summary>
        Public Function ActualizarAplicacionComputador(ByVal nombre As String, ByVal objetivo As String, ByVal tipo As String, ByVal datos As String, ByVal idAplicacion As Integer) As String
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim cmds() As CmdParameter
            Dim query As String
            query = "UPDATE AplicacionComputador SET nombreAplicativo = @nombreAplicativo, objetivoAplicacion = @objetivoAplicacion, tipoProcesamiento = @tipoProcesamiento, datosAplicativo = @datosAplicativo " & _
                    "WHERE idAplicacionComputador = @idAplicacionComputador "

            ReDim cmds(4)
            cmds(0) = New CmdParameter("@nombreAplicativo", nombre)
            cmds(1) = New CmdParameter("@objetivoAplicacion", objetivo)
            cmds(2) = New CmdParameter("@tipoProcesamiento", tipo)
            cmds(3) = New CmdParameter("@datosAplicativo", datos)
            cmds(4) = New CmdParameter("@idAplicacionComputador", idAplicacion)

            Return CStr(db.ExecuteNonQuery(query, CommandType.Text, cmds))
        End Function

        Public Function ConsultarAplicacionComputadorPorNombre(ByVal nombre As String) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As DataSet
            Dim cmds() As CmdParameter
            Dim query As String
            ' This is a prefix match: 'Nom' finds 'Nomina' and 'Nominas web' but not 'Sistema
            ' Nomina'. ExisteAplicacionComputador, by contrast, requires the whole name.
            query = "SELECT * FROM AplicacionComputador WHERE nombreAplicativo LIKE @nombreAplicativo + '%'"
            ds = New DataSet

            ReDim cmds(0)
            cmds(0) = New CmdParameter("@nombreAplicativo", nombre)
            db.ExecuteQuery(ds, query, CommandType.Text, cmds)

            Return ds
        End Function

        Public Function ExisteAplicacionComputador(ByVal nombre As String) As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As DataSet
            Dim cmds() As CmdParameter
            Dim query As String
            query = "SELECT * FROM AplicacionComputador WHERE nombreAplicativo = @nombreAplicativo"
            ds = New DataSet

            ReDim cmds(0)
            cmds(0) = New CmdParameter("@nombreAplicativo", nombre)
            db.ExecuteQuery(ds, query, CommandType.Text, cmds)

            Return ds
        End Function

        ''' <summary>
        ''' Deletes by key only; this method does not look at any other table that might refer to
        ''' the row.
        ''' </summary>
        Public Sub EliminarAplicacionComputador(ByVal idAplicacionComputador As Integer)
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim cmds() As CmdParameter
            Dim query As String
            query = "DELETE FROM AplicacionComputador WHERE idAplicacionComputador = @idAplicacionComputador"

            ReDim cmds(0)
            cmds(0) = New CmdParameter("@idAplicacionComputador", idAplicacionComputador)

            db.ExecuteNonQuery(query, CommandType.Text, cmds)
        End Sub

    End Class
End Namespace
