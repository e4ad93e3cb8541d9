Imports ZalsaNex

Namespace Global.Com.Alvozo.Comunes

    ''' <summary>
    ''' Sesiones abiertas de la aplicación, una por usuario, y las licencias con que se pueden abrir.
    ''' Cuando un usuario inicia sesión de nuevo, su sesión anterior queda cerrada (Logout).
    ''' </summary>
    Public Class ListaSesiones

        Public Enum ModoLicencia
            ModoLicenciamiento
            ModoConsultaWeb
        End Enum

        Private Shared instancia As New ListaSesiones

        Private sesiones As New Dictionary(Of String, Sesion)(StringComparer.OrdinalIgnoreCase)
        Private _numeroLicencias As Integer = 0

        Private Sub New()
        End Sub

        Public Shared Function getInstance() As ListaSesiones
            Return instancia
        End Function

        ''' <summary>La aplicación trabaja con licencias de la llave.</summary>
        Public Function ObtenerModoLicencia() As ModoLicencia
            Return ModoLicencia.ModoLicenciamiento
        End Function

        ''' <summary>Número de sesiones simultáneas que permite la licencia (lo fija ManejadorLlave.Licenciar).</summary>
        Friend Property NumeroLicencias() As Integer
            Get
                SyncLock sesiones
                    Return _numeroLicencias
                End SyncLock
            End Get
            Set(ByVal value As Integer)
                SyncLock sesiones
                    _numeroLicencias = value
                End SyncLock
            End Set
        End Property

        ''' <summary>
        ''' Verdadero si hay licencia para la sesión: el usuario ya tiene una sesión (que se reemplaza)
        ''' o las sesiones abiertas no llegan al número de licencias.
        ''' </summary>
        Public Function AlcanzaLicenciaParaRegistrarSesion(ByVal sesion As Sesion) As Boolean
            SyncLock sesiones
                Return sesiones.ContainsKey(sesion.Login) OrElse sesiones.Count < _numeroLicencias
            End SyncLock
        End Function

        ''' <summary>Registra la sesión del usuario; la sesión que tuviera abierta en otro equipo queda cerrada.</summary>
        Public Sub RegistrarSesion(ByVal sesion As Sesion)
            SyncLock sesiones
                Dim anterior As Sesion = Nothing
                If sesiones.TryGetValue(sesion.Login, anterior) AndAlso anterior IsNot sesion Then
                    anterior.Logout = True
                End If
                sesiones(sesion.Login) = sesion
            End SyncLock
        End Sub

        ''' <summary>Quita la sesión que terminó, si es la que el usuario tiene registrada.</summary>
        Public Sub DesregistrarSesion(ByVal sesion As Sesion)
            SyncLock sesiones
                Dim registrada As Sesion = Nothing
                If sesiones.TryGetValue(sesion.Login, registrada) AndAlso registrada Is sesion Then
                    sesiones.Remove(sesion.Login)
                End If
            End SyncLock
        End Sub

    End Class

End Namespace
