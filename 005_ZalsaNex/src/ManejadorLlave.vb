Namespace Global.Com.Alvozo.Comunes

    ''' <summary>
    ''' Lee de la llave de licencia (Sentinel) el número de sesiones que permite la licencia y lo da a
    ''' ListaSesiones. Sin llave, o si la llave no entrega la licencia, no hay licencias.
    ''' </summary>
    Public NotInheritable Class ManejadorLlave

        Private Const ID_DESARROLLADOR As UInteger = &HE43E29D4UI
        Private Const ID_LICENCIA As Integer = 20254
        Private Const BANDERAS_LICENCIA As Integer = 32
        Private Const CELDA_NUMERO_LICENCIAS As Integer = 88

        Public Shared Sub Licenciar()
            Dim llave As New SentinelKey
            Dim licencia As New SentinelKeysLicense
            Dim numeroLicencias As Integer = 0

            licencia.Initialize_SOFTWARE_KEY()
            If llave.SFNTGetLicense(ID_DESARROLLADOR, licencia.SOFTWARE_KEY, ID_LICENCIA, BANDERAS_LICENCIA) = 0 Then
                If llave.SFNTReadInteger(CELDA_NUMERO_LICENCIAS, numeroLicencias) <> 0 Then
                    numeroLicencias = 0
                End If
            End If
            ListaSesiones.getInstance().NumeroLicencias = numeroLicencias
        End Sub

    End Class

End Namespace
