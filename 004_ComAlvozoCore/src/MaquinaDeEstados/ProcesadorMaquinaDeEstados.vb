Namespace MaquinaDeEstados
''' <summary>
''' Lleva el estado de cada paso de una máquina de estados para cada instancia (un estudio)
''' </summary>
''' <remarks>
''' Las máquinas y sus pasos se leen de MaquinasDeEstados.xml, recurso de este ensamblado. El estado
''' de cada instancia se guarda en la tabla InstanciaMaquinaDeEstados, dentro de la transacción del
''' db que recibe cada método.
''' </remarks>
Public Class ProcesadorMaquinaDeEstados
    Private Const RecursoMaquinas As String = "Com.Alvozo.Core.MaquinaDeEstados.MaquinasDeEstados.xml"

    ''' <summary>
    ''' Pasos de cada máquina, por nombre de máquina
    ''' </summary>
    Private Shared maquinas As Dictionary(Of String, List(Of String))

    ''' <summary>
    ''' Lee las máquinas de estados y sus pasos
    ''' </summary>
    Public Shared Sub CargarMaquinaDeEstados()
        Dim cargadas As New Dictionary(Of String, List(Of String))
        Using flujo As IO.Stream = GetType(ProcesadorMaquinaDeEstados).Assembly.GetManifestResourceStream(RecursoMaquinas)
            Dim documento As New Xml.XmlDocument
            documento.Load(flujo)
            For Each nodoMaquina As Xml.XmlElement In documento.DocumentElement.SelectNodes("Maquina")
                Dim estados As New List(Of String)
                For Each nodoEstado As Xml.XmlElement In nodoMaquina.SelectNodes("Estado")
                    estados.Add(nodoEstado.GetAttribute("nombre"))
                Next
                cargadas.Add(nodoMaquina.GetAttribute("nombre"), estados)
            Next
        End Using
        maquinas = cargadas
    End Sub

    ''' <summary>
    ''' Fija el estado de un paso de la máquina para la instancia
    ''' </summary>
    ''' <param name="idInstancia">Identificador de la instancia (el idEstudio)</param>
    ''' <param name="nombreMaquina">Nombre de la máquina de estados</param>
    ''' <param name="nombreEstado">Nombre del paso</param>
    ''' <param name="estado">Nuevo estado del paso</param>
    ''' <param name="db">Conexión, con la transacción del que llama si la tiene</param>
    Public Shared Sub ActualizarEstadoInstancia(ByVal idInstancia As Integer, ByVal nombreMaquina As String, ByVal nombreEstado As String, ByVal estado As EstadoPosible, ByVal db As IDataBase)
        ValidarEstado(nombreMaquina, nombreEstado)

        Dim existe As Integer = CInt(db.ExecuteScalar("SELECT COUNT(*) FROM InstanciaMaquinaDeEstados " & _
            "WHERE idInstancia = @idInstancia AND nombreMaquina = @nombreMaquina AND nombreEstado = @nombreEstado", _
            CommandType.Text, ParametrosInstancia(idInstancia, nombreMaquina, nombreEstado)))

        Dim sql As String
        If existe = 0 Then
            sql = "INSERT INTO InstanciaMaquinaDeEstados (idInstancia, nombreMaquina, nombreEstado, estado) " & _
                  "VALUES (@idInstancia, @nombreMaquina, @nombreEstado, @estado)"
        Else
            sql = "UPDATE InstanciaMaquinaDeEstados SET estado = @estado " & _
                  "WHERE idInstancia = @idInstancia AND nombreMaquina = @nombreMaquina AND nombreEstado = @nombreEstado"
        End If
        Dim parametros As New List(Of CmdParameter)(ParametrosInstancia(idInstancia, nombreMaquina, nombreEstado))
        parametros.Add(New CmdParameter("@estado", CInt(estado)))
        db.ExecuteNonQuery(sql, CommandType.Text, parametros.ToArray())
    End Sub

    ''' <summary>
    ''' Devuelve el estado de un paso de la máquina para la instancia
    ''' </summary>
    ''' <returns>El estado guardado, o Indefinido si el paso nunca se ha fijado</returns>
    Public Shared Function ObtenerEstadoInstancia(ByVal idInstancia As Integer, ByVal nombreMaquina As String, ByVal nombreEstado As String, ByVal db As IDataBase) As EstadoPosible
        ValidarEstado(nombreMaquina, nombreEstado)

        Dim estado As Object = db.ExecuteScalar("SELECT estado FROM InstanciaMaquinaDeEstados " & _
            "WHERE idInstancia = @idInstancia AND nombreMaquina = @nombreMaquina AND nombreEstado = @nombreEstado", _
            CommandType.Text, ParametrosInstancia(idInstancia, nombreMaquina, nombreEstado))
        If IsNothing(estado) OrElse IsDBNull(estado) Then
            Return EstadoPosible.Indefinido
        End If
        Return CType(CInt(estado), EstadoPosible)
    End Function

    Private Shared Function ParametrosInstancia(ByVal idInstancia As Integer, ByVal nombreMaquina As String, ByVal nombreEstado As String) As CmdParameter()
        Dim parametros(2) As CmdParameter
        parametros(0) = New CmdParameter("@idInstancia", idInstancia)
        parametros(1) = New CmdParameter("@nombreMaquina", nombreMaquina)
        parametros(2) = New CmdParameter("@nombreEstado", nombreEstado)
        Return parametros
    End Function

    ''' <summary>
    ''' Falla si la máquina o el paso no existen. Lee las máquinas si aún no se han leído.
    ''' </summary>
    Private Shared Sub ValidarEstado(ByVal nombreMaquina As String, ByVal nombreEstado As String)
        If IsNothing(maquinas) Then
            CargarMaquinaDeEstados()
        End If
        If Not maquinas.ContainsKey(nombreMaquina) Then
            Throw New ArgumentException(String.Format("No existe la máquina de estados {0}", nombreMaquina), "nombreMaquina")
        End If
        If Not maquinas.Item(nombreMaquina).Contains(nombreEstado) Then
            Throw New ArgumentException(String.Format("La máquina de estados {0} no tiene el estado {1}", nombreMaquina, nombreEstado), "nombreEstado")
        End If
    End Sub
End Class
End Namespace
