Imports System.Globalization
Imports System.IO

''' <summary>
''' Utilidades comunes de las páginas: llave de la sesión, validaciones de los campos, fechas sin
''' hora, listas desplegables y archivos temporales.
''' </summary>
Public Module WebCambios

    ''' <summary>Llave con que se guarda en la sesión el objeto Sesion del usuario.</summary>
    Public Const DATOS_SESION As String = "DATOS_SESION"

    ''' <summary>Formato de las fechas sin hora que se muestran y se digitan.</summary>
    Private Const FORMATO_FECHA_SIN_HORA As String = "dd/MM/yyyy"

    ''' <summary>
    ''' Valida que el número de caracteres digitados no pase del máximo del campo
    ''' (un máximo de 0 es sin límite).
    ''' </summary>
    Public Function NumeroCaracteresEsValido(ByVal numeroCaracteres As Integer, ByVal maximoCaracteres As Integer) As Boolean
        Return maximoCaracteres <= 0 OrElse numeroCaracteres <= maximoCaracteres
    End Function

    ''' <summary>Valida que el texto sea un número decimal.</summary>
    Public Function DecimalEsValido(ByVal valor As String) As Boolean
        Dim numero As Decimal
        Return Decimal.TryParse(valor, NumberStyles.Number, CultureInfo.CurrentCulture, numero)
    End Function

    ''' <summary>Valida que el texto sea una fecha sin hora (dd/MM/yyyy).</summary>
    Public Function FechaSinHoraEsValida(ByVal valor As String) As Boolean
        Dim fecha As Date
        Return Date.TryParseExact(valor.Trim(), FORMATO_FECHA_SIN_HORA, CultureInfo.InvariantCulture, DateTimeStyles.None, fecha)
    End Function

    Public Function ObtenerFechaComoCadenaSinHora(ByVal fecha As Date) As String
        Return fecha.ToString(FORMATO_FECHA_SIN_HORA, CultureInfo.InvariantCulture)
    End Function

    Public Function ObtenerCadenaComoFechaSinHora(ByVal valor As String) As Date
        Return Date.ParseExact(valor.Trim(), FORMATO_FECHA_SIN_HORA, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' La fecha que se guarda en lugar de una fecha vacía (la menor de un smalldatetime de SQL Server).
    ''' </summary>
    Public Function ObtenerFechaNula() As Date
        Return New Date(1900, 1, 1)
    End Function

    ''' <summary>Agrega al comienzo de la lista un elemento vacío (valor "").</summary>
    Public Sub adicionaVacioADropDown(ByVal lista As DropDownList)
        lista.Items.Insert(0, New ListItem("", ""))
    End Sub

    ''' <summary>Agrega al comienzo de la lista el elemento "Seleccione..." (valor "").</summary>
    Public Sub adicionaVacioADropDownSeleccione(ByVal lista As DropDownList)
        lista.Items.Insert(0, New ListItem("Seleccione...", ""))
    End Sub

    ''' <summary>
    ''' Llena los datos de auditoría de los registros que se van a guardar: el usuario de la sesión
    ''' en la columna idUsuario de las tablas que la tienen, donde no viene.
    ''' </summary>
    Public Sub LlenarDatosAuditoria(ByVal datos As DataSet)
        Dim sesionActual As Sesion = CType(HttpContext.Current.Session(DATOS_SESION), Sesion)
        For Each tabla As DataTable In datos.Tables
            If tabla.Columns.Contains("idUsuario") Then
                For Each fila As DataRow In tabla.Rows
                    If fila.RowState <> DataRowState.Deleted AndAlso fila.IsNull("idUsuario") Then
                        fila("idUsuario") = sesionActual.IdUsuario
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Valida que el archivo subido no sea de un tipo que el servidor ejecuta o sirve como código
    ''' (páginas, configuración, ejecutables), porque las referencias se guardan en carpetas del sitio.
    ''' </summary>
    Public Function EsArchivoPermitido(ByVal nombre As String) As Boolean
        Dim bloqueadas As String() = {".aspx", ".asp", ".ashx", ".asmx", ".asax", ".ascx", ".axd", ".config", ".cshtml", ".vbhtml", ".svc", ".master", ".soap", ".rem", ".cer", ".asa", ".cdx", ".shtml", ".shtm", ".stm", ".php", ".cs", ".vb", ".exe", ".dll", ".bat", ".cmd"}
        Return Array.IndexOf(bloqueadas, Path.GetExtension(nombre.TrimEnd("."c, " "c)).ToLowerInvariant()) < 0
    End Function

    ''' <summary>
    ''' Guarda el archivo subido en la carpeta temporal y devuelve su ruta completa. Con nombreUnico
    ''' el archivo recibe un nombre nuevo (con la misma extensión), para que dos cargas no choquen.
    ''' </summary>
    Public Function GuardarArchivoTemporal(ByVal archivo As FileUpload, ByVal nombreUnico As Boolean) As String
        Dim nombre As String = Path.GetFileName(archivo.FileName)
        If nombreUnico Then
            nombre = Guid.NewGuid().ToString("N") & Path.GetExtension(nombre)
        End If
        Dim ubicacion As String = Path.Combine(Path.GetTempPath(), nombre)
        archivo.SaveAs(ubicacion)
        Return ubicacion
    End Function

    Public Sub BorrarArchivoTemporal(ByVal ubicacion As String)
        If File.Exists(ubicacion) Then
            File.Delete(ubicacion)
        End If
    End Sub

End Module
