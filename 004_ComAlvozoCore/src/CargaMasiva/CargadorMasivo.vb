Namespace CargaMasiva
''' <summary>
''' Carga masiva de datos desde un archivo Excel o XML a una tabla de la base de datos
''' </summary>
''' <remarks>
''' La estructura de cada tabla (sus campos y referencias) se lee al iniciar la aplicación de los
''' archivos de la carpeta EstructurasTablas del sitio, uno por tabla.
''' </remarks>
Public Class CargadorMasivo
    ''' <summary>
    ''' Folder under the site root that CargarEstrucuturasTablas reads; only its *.xml files are
    ''' loaded, one table structure per file.
    ''' </summary>
    Public Const CarpetaEstructuras As String = "EstructurasTablas"

    ''' <summary>
    ''' Estructuras de las tablas, por nombre de tabla
    ''' </summary>
    Public Shared hashTablas As New Dictionary(Of String, Tabla)

    ''' <summary>
    ''' Per-instance settings; LeerExcel uses Ctx.NombreHojaExcel to choose the sheet, so it must be
    ''' set before an Excel load.
    ''' </summary>
    Private _ctx As New ContextoCarga

    Public ReadOnly Property Ctx() As ContextoCarga
        Get
            Return _ctx
        End Get
    End Property

#Region "Estructuras"

    ''' <summary>
    ''' Lee los archivos de estructura de la carpeta EstructurasTablas bajo rootPath
    ''' </summary>
    ''' <param name="rootPath">Carpeta raíz del sitio</param>
    Public Shared Sub CargarEstrucuturasTablas(ByVal rootPath As String)
        ' Structures are built in a local dictionary and only assigned to hashTablas at the end,
        ' so a file that fails to parse leaves the previous structures in use.
        Dim tablas As New Dictionary(Of String, Tabla)
        Dim archivos() As String = IO.Directory.GetFiles(IO.Path.Combine(rootPath, CarpetaEstructuras), "*.xml")
        ' Sorting makes the load order fixed; a second file declaring the same table name makes
        ' Dictionary.Add throw.
        Array.Sort(archivos, StringComparer.OrdinalIgnoreCase)

        For Each archivo As String In archivos
            Dim documento As New Xml.XmlDocument
            documento.Load(archivo)
            Dim nodoTabla As Xml.XmlElement = documento.DocumentElement

            Dim tabla As New Tabla
            tabla.Nombre = nodoTabla.GetAttribute("nombre")
            ' The cargaMasiva attribute must be present and numeric, or CInt throws and the whole
            ' load fails.
            tabla.CargaMasiva = CInt(nodoTabla.GetAttribute("cargaMasiva"))
            ' Every child element becomes a field in document order, and that order is the column
            ' order of the INSERT built in InsertarFila.
            For Each nodoCampo As Xml.XmlElement In nodoTabla.SelectNodes("*")
                tabla.Campos.Add(LeerCampo(nodoCampo, archivo))
            Next
            tablas.Add(tabla.Nombre, tabla)
        Next

        hashTablas = tablas
    End Sub

    ''' <summary>
    ''' Called recursively for the children of a CampoReferencia, so a cross field may itself be a
    ''' reference.
    ''' </summary>
    Private Shared Function LeerCampo(ByVal nodo As Xml.XmlElement, ByVal archivo As String) As Campo
        Select Case nodo.Name
            Case "CampoNormal"
                Dim campo As New CampoNormal
                campo.Nombre = nodo.GetAttribute("nombre")
                ' Only the exact value "1" makes the field required; a missing attribute or any
                ' other value means optional.
                campo.Requerido = (nodo.GetAttribute("requerido") = "1")
                campo.NombreAlias = nodo.GetAttribute("alias")
                campo.Tipo = nodo.GetAttribute("tipo")
                ' Without the attribute, ValorPorDefecto stays Nothing, which CargarDatos and
                ' ObtenerValorNormal test to tell "no default" apart from a given one.
                If nodo.HasAttribute("valorPorDefecto") Then
                    campo.ValorPorDefecto = nodo.GetAttribute("valorPorDefecto")
                End If
                ' Checked at load time, so ConvertirValor only ever receives these three type
                ' names.
                If campo.Tipo <> "Texto" And campo.Tipo <> "Decimal" And campo.Tipo <> "Booleano" Then
                    Throw New ApplicationException(String.Format("{0}: tipo desconocido '{1}' en el campo {2}", archivo, campo.Tipo, campo.Nombre))
                End If
                Return campo
            Case "CampoReferencia"
                Dim campo As New CampoReferencia
                campo.Nombre = nodo.GetAttribute("nombre")
                campo.Requerido = (nodo.GetAttribute("requerido") = "1")
                campo.TablaReferencia = nodo.GetAttribute("tabla")
                campo.CampoLlave = nodo.GetAttribute("campoLlave")
                For Each nodoCruce As Xml.XmlElement In nodo.SelectNodes("*")
                    campo.CamposCruce.Add(LeerCampo(nodoCruce, archivo))
                Next
                Return campo
            Case Else
                Throw New ApplicationException(String.Format("{0}: elemento desconocido {1}", archivo, nodo.Name))
        End Select
    End Function

#End Region

#Region "Carga de datos"

    ''' <summary>
    ''' Carga las filas del archivo en la tabla. Se guardan todas las filas o ninguna.
    ''' </summary>
    ''' <param name="ubicacionArchivo">Ruta del archivo</param>
    ''' <param name="tipo">Excel (la hoja de Ctx.NombreHojaExcel) o XML</param>
    ''' <param name="nombreTabla">Tabla de hashTablas que se llena</param>
    ''' <exception cref="ExceptionCargaMasiva">Con todos los errores encontrados en el archivo</exception>
    Public Sub CargarDatos(ByVal ubicacionArchivo As String, ByVal tipo As TipoArchivo, ByVal nombreTabla As String)
        ' An unknown table name throws here, before the file is opened.
        Dim tabla As Tabla = hashTablas.Item(nombreTabla)
        Dim excepcion As New ExceptionCargaMasiva
        Dim datos As DataTable
        ' Número de la primera fila de datos en el archivo, para los mensajes de error
        Dim primeraFila As Integer

        If tipo <> TipoArchivo.Excel And tipo <> TipoArchivo.XML Then
            Throw New ArgumentException("Tipo de archivo no soportado", "tipo")
        End If
        Try
            If tipo = TipoArchivo.Excel Then
                datos = LeerExcel(ubicacionArchivo)
                ' In Excel the first row holds the headers, so data index 0 is file row 2; XML has
                ' no header row. Index 3 is reported as row 5 for Excel and row 4 for XML.
                primeraFila = 2
            Else
                datos = LeerXML(ubicacionArchivo, nombreTabla)
                primeraFila = 1
            End If
        Catch ex As ExceptionCargaMasiva
            Throw
        Catch ex As Exception
            excepcion.agregarError(New ErrorCargaMasiva(String.Format("No se pudo leer el archivo: {0}", ex.Message)))
            Throw excepcion
        End Try

        ' Includes the cross fields of references, deduplicated by alias. Every required column
        ' without a default that is absent from the file is reported together, before the database
        ' is touched.
        Dim camposArchivo As New List(Of CampoNormal)
        ObtenerCamposNormales(tabla.Campos, camposArchivo)
        For Each campo As CampoNormal In camposArchivo
            If campo.Requerido AndAlso IsNothing(campo.ValorPorDefecto) AndAlso Not datos.Columns.Contains(campo.NombreAlias) Then
                excepcion.agregarError(New ErrorCargaMasiva(String.Format("El archivo no tiene la columna {0}", campo.NombreAlias)))
            End If
        Next
        If excepcion.getListaErrores.Count > 0 Then
            Throw excepcion
        End If

        Dim db As IDataBase = DirectCast(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Try
            ' A single transaction covers the whole file, so either every row is inserted or none
            ' is.
            db.BeginTran()
            For indice As Integer = 0 To datos.Rows.Count - 1
                Dim fila As DataRow = datos.Rows(indice)
                ' Blank rows are skipped without error but still count for numbering, since
                ' numeroFila derives from the index.
                If Not FilaVacia(fila) Then
                    Dim numeroFila As Integer = indice + primeraFila
                    Try
                        ' Validation errors are added to excepcion without throwing, so the loop
                        ' keeps going and collects errors from every row; only a thrown exception
                        ' ends it.
                        InsertarFila(tabla, fila, numeroFila, db, excepcion)
                    Catch ex As Exception
                        ' Tras un error de la base de datos la transacción no admite más órdenes
                        excepcion.agregarError(New ErrorCargaMasiva(String.Format("Fila {0}: {1}", numeroFila, ex.Message)))
                        Exit For
                    End Try
                End If
            Next

            ' Any collected error, from validation or from the database, rolls back the rows
            ' already inserted.
            If excepcion.getListaErrores.Count > 0 Then
                db.RollbackTran()
                Throw excepcion
            End If
            db.CommitTran()
        Catch ex As ExceptionCargaMasiva
            Throw
        Catch ex As Exception
            db.RollbackTran()
            Throw
        Finally
            ' Runs on every path, success or failure.
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Los campos normales de la lista y de sus referencias, sin repetir alias
    ''' </summary>
    Private Shared Sub ObtenerCamposNormales(ByVal campos As List(Of Campo), ByVal lista As List(Of CampoNormal))
        ' Depth-first walk. The first field with a given alias, compared case-insensitively, is
        ' kept, so fields of different references with the same alias count as one file column.
        For Each campo As Campo In campos
            If TypeOf campo Is CampoNormal Then
                If Not lista.Exists(Function(c) String.Equals(c.NombreAlias, DirectCast(campo, CampoNormal).NombreAlias, StringComparison.OrdinalIgnoreCase)) Then
                    lista.Add(DirectCast(campo, CampoNormal))
                End If
            Else
                ObtenerCamposNormales(DirectCast(campo, CampoReferencia).CamposCruce, lista)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Valida la fila e inserta sus valores. Los errores se agregan a la excepción; una fila con
    ''' errores, o que sigue a otra con errores, no se inserta.
    ''' </summary>
    Private Sub InsertarFila(ByVal tabla As Tabla, ByVal fila As DataRow, ByVal numeroFila As Integer, ByVal db As IDataBase, ByVal excepcion As ExceptionCargaMasiva)
        Dim columnas As New List(Of String)
        Dim nombresParametros As New List(Of String)
        Dim parametros As New List(Of CmdParameter)

        For Each campo As Campo In tabla.Campos
            ' Every field is evaluated even after an error, so one row reports all its faulty
            ' columns.
            Dim valor As Object = ObtenerValor(campo, fila, numeroFila, db, excepcion)
            columnas.Add(campo.Nombre)
            ' The name is added before the parameter, so both lines read the same Count and
            ' produce @p0, @p1 and so on in field order.
            nombresParametros.Add("@p" & parametros.Count)
            parametros.Add(New CmdParameter("@p" & parametros.Count, valor))
        Next

        ' Tests the whole file's error list, not just this row's. After any row fails, later rows
        ' are still validated and report their errors, but none is inserted.
        If excepcion.getListaErrores.Count = 0 Then
            ' Table and column names come from the structure files and are concatenated; row
            ' values travel only as parameters.
            Dim sql As String = "INSERT INTO " & tabla.Nombre & " (" & String.Join(", ", columnas.ToArray()) & ") " & _
                                "VALUES (" & String.Join(", ", nombresParametros.ToArray()) & ")"
            db.ExecuteNonQuery(sql, CommandType.Text, parametros.ToArray())
        End If
    End Sub

    ''' <summary>
    ''' El valor del campo para la fila: el del archivo convertido a su tipo, o la llave hallada en
    ''' la tabla de referencia. DBNull si no tiene valor o hay un error.
    ''' </summary>
    Private Function ObtenerValor(ByVal campo As Campo, ByVal fila As DataRow, ByVal numeroFila As Integer, ByVal db As IDataBase, ByVal excepcion As ExceptionCargaMasiva) As Object
        If TypeOf campo Is CampoNormal Then
            Return ObtenerValorNormal(DirectCast(campo, CampoNormal), fila, numeroFila, excepcion)
        End If

        Dim referencia As CampoReferencia = DirectCast(campo, CampoReferencia)
        ' Errors counted before the cross fields, so the test further down notices only those
        ' added while resolving this reference.
        Dim erroresPrevios As Integer = excepcion.getListaErrores.Count
        Dim condiciones As New List(Of String)
        Dim parametros As New List(Of CmdParameter)
        Dim tieneValor As Boolean = False

        ' Each cross field becomes a WHERE condition, with a nested reference resolved to its key
        ' first. Fields with codigo 'A1' and an empty sede give "codigo = @c0 AND sede IS NULL"
        ' with one parameter.
        For Each cruce As Campo In referencia.CamposCruce
            Dim valor As Object = ObtenerValor(cruce, fila, numeroFila, db, excepcion)
            If IsDBNull(valor) Then
                condiciones.Add(cruce.Nombre & " IS NULL")
            Else
                tieneValor = True
                condiciones.Add(cruce.Nombre & " = @c" & parametros.Count)
                parametros.Add(New CmdParameter("@c" & parametros.Count, valor))
            End If
        Next

        ' These aliases and raw file values serve only for the error messages below.
        Dim camposArchivo As New List(Of CampoNormal)
        ObtenerCamposNormales(referencia.CamposCruce, camposArchivo)
        Dim columnasArchivo As New List(Of String)
        Dim descripcion As New List(Of String)
        For Each campoArchivo As CampoNormal In camposArchivo
            columnasArchivo.Add(campoArchivo.NombreAlias)
            descripcion.Add(String.Format("{0} = '{1}'", campoArchivo.NombreAlias, ValorArchivo(campoArchivo, fila)))
        Next

        ' A cross field already failed and recorded its error, so the lookup is skipped.
        If excepcion.getListaErrores.Count > erroresPrevios Then
            Return DBNull.Value
        End If
        ' With every cross field empty no lookup is made; it is an error only when the reference
        ' is required, and otherwise NULL is stored.
        If Not tieneValor Then
            If referencia.Requerido Then
                excepcion.agregarError(New ErrorCargaMasiva(String.Format("Fila {0}: falta el valor de {1}", numeroFila, String.Join(", ", columnasArchivo.ToArray()))))
            End If
            Return DBNull.Value
        End If

        Dim sql As String = "SELECT " & referencia.CampoLlave & " FROM " & referencia.TablaReferencia & _
                            " WHERE " & String.Join(" AND ", condiciones.ToArray())
        ' Nothing or DBNull from the query is treated as no matching record in the reference
        ' table.
        Dim llave As Object = db.ExecuteScalar(sql, CommandType.Text, parametros.ToArray())
        If IsNothing(llave) OrElse IsDBNull(llave) Then
            excepcion.agregarError(New ErrorCargaMasiva(String.Format("Fila {0}: no existe en {1} un registro con {2}", numeroFila, referencia.TablaReferencia, String.Join(", ", descripcion.ToArray()))))
            Return DBNull.Value
        End If
        Return llave
    End Function

    Private Function ObtenerValorNormal(ByVal campo As CampoNormal, ByVal fila As DataRow, ByVal numeroFila As Integer, ByVal excepcion As ExceptionCargaMasiva) As Object
        Dim valor As Object = ValorArchivo(campo, fila)
        ' The default applies only when the file value is missing or blank, and it goes through
        ' the same conversion, so it must be valid for the field's type.
        If IsDBNull(valor) AndAlso Not IsNothing(campo.ValorPorDefecto) Then
            valor = campo.ValorPorDefecto
        End If
        If IsDBNull(valor) Then
            If campo.Requerido Then
                excepcion.agregarError(New ErrorCargaMasiva(String.Format("Fila {0}: la columna {1} es obligatoria", numeroFila, campo.NombreAlias)))
            End If
            Return DBNull.Value
        End If

        Dim convertido As Object = ConvertirValor(valor, campo.Tipo)
        ' ConvertirValor signals a failed conversion with Nothing; the raw value is quoted in the
        ' message.
        If IsNothing(convertido) Then
            excepcion.agregarError(New ErrorCargaMasiva(String.Format("Fila {0}: el valor '{1}' de la columna {2} no es de tipo {3}", numeroFila, valor, campo.NombreAlias, campo.Tipo)))
            Return DBNull.Value
        End If
        Return convertido
    End Function

    ''' <summary>
    ''' El valor de la columna del campo en la fila; DBNull si la columna no está o está vacía
    ''' </summary>
    Private Shared Function ValorArchivo(ByVal campo As CampoNormal, ByVal fila As DataRow) As Object
        ' A column absent from the file reads as empty, so optional columns may be left out
        ' entirely.
        If Not fila.Table.Columns.Contains(campo.NombreAlias) Then
            Return DBNull.Value
        End If
        Dim valor As Object = fila.Item(campo.NombreAlias)
        If IsNothing(valor) OrElse IsDBNull(valor) Then
            Return DBNull.Value
        End If
        ' Strings are trimmed and whitespace-only cells count as empty; non-string values, such as
        ' Excel numbers, are returned unchanged.
        If TypeOf valor Is String Then
            If CStr(valor).Trim() = "" Then
                Return DBNull.Value
            End If
            Return CStr(valor).Trim()
        End If
        Return valor
    End Function

    ''' <summary>
    ''' Convierte el valor leído al tipo del campo; Nothing si no se puede
    ''' </summary>
    Private Shared Function ConvertirValor(ByVal valor As Object, ByVal tipo As String) As Object
        ' Invariant culture means decimal text uses '.' as the decimal separator; "1,234.5" parses
        ' to 1234.5 under NumberStyles.Number.
        Dim cultura As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Select Case tipo
            Case "Texto"
                Return Convert.ToString(valor, cultura)
            Case "Decimal"
                If TypeOf valor Is String Then
                    Dim numero As Decimal
                    If Decimal.TryParse(CStr(valor), Globalization.NumberStyles.Number, cultura, numero) Then
                        Return numero
                    End If
                    Return Nothing
                End If
                ' Non-string values, such as numeric Excel cells, go through Convert.ToDecimal; a
                ' failure returns Nothing instead of throwing.
                Try
                    Return Convert.ToDecimal(valor, cultura)
                Catch ex As Exception
                    Return Nothing
                End Try
            Case "Booleano"
                If TypeOf valor Is Boolean Then
                    Return valor
                End If
                ' Matched after lowercasing. "SÍ" becomes "sí" and gives True, a numeric Excel 1
                ' becomes "1" and gives True, and "yes" matches nothing and is reported as a type
                ' error.
                Select Case Convert.ToString(valor, cultura).ToLowerInvariant()
                    Case "1", "true", "si", "sí", "verdadero"
                        Return True
                    Case "0", "false", "no", "falso"
                        Return False
                End Select
                Return Nothing
        End Select
        ' Not reached for the three types validated when the structures are loaded.
        Return Nothing
    End Function

    ''' <summary>
    ''' A row is empty only when every cell is null or blank; such rows are skipped in CargarDatos.
    ''' </summary>
    Private Shared Function FilaVacia(ByVal fila As DataRow) As Boolean
        For Each valor As Object In fila.ItemArray
            If Not IsDBNull(valor) AndAlso Not IsNothing(valor) AndAlso Convert.ToString(valor).Trim() <> "" Then
                Return False
            End If
        Next
        Return True
    End Function

#End Region

#Region "Lectura de archivos"

    ''' <summary>
    ''' Lee la hoja Ctx.NombreHojaExcel: la primera fila trae los nombres de las columnas
    ''' </summary>
    Private Function LeerExcel(ByVal ubicacionArchivo As String) As DataTable
        ' Opened read-only; the Using blocks close the reader and the stream even when the loop
        ' returns early.
        Using flujo As IO.FileStream = IO.File.Open(ubicacionArchivo, IO.FileMode.Open, IO.FileAccess.Read)
            Using lector As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(flujo)
                Do
                    ' Sheet names are compared trimmed and case-insensitively; the first matching
                    ' sheet is read.
                    If String.Equals(lector.Name.Trim(), Convert.ToString(Ctx.NombreHojaExcel).Trim(), StringComparison.OrdinalIgnoreCase) Then
                        Return LeerHoja(lector)
                    End If
                Loop While lector.NextResult()
            End Using
        End Using

        ' Reached only when no sheet matched.
        Dim excepcion As New ExceptionCargaMasiva
        excepcion.agregarError(New ErrorCargaMasiva(String.Format("El archivo no tiene la hoja {0}", Ctx.NombreHojaExcel)))
        Throw excepcion
    End Function

    Private Shared Function LeerHoja(ByVal lector As ExcelDataReader.IExcelDataReader) As DataTable
        Dim datos As New DataTable
        ' A sheet with no rows yields a table without columns, so CargarDatos reports each
        ' required column as missing.
        If Not lector.Read() Then
            Return datos
        End If

        ' Maps each DataTable column to its sheet column index. Blank or repeated headers are
        ' skipped and their cells dropped, so headers "Codigo", "", "Nombre", "Codigo" keep only
        ' sheet columns 0 and 2.
        Dim columnas As New List(Of Integer)
        For i As Integer = 0 To lector.FieldCount - 1
            Dim encabezado As String = Convert.ToString(lector.GetValue(i)).Trim()
            If encabezado <> "" AndAlso Not datos.Columns.Contains(encabezado) Then
                datos.Columns.Add(encabezado, GetType(Object))
                columnas.Add(i)
            End If
        Next

        While lector.Read()
            Dim fila As DataRow = datos.NewRow()
            For j As Integer = 0 To columnas.Count - 1
                ' When a row has fewer cells, the rest keep the DBNull default of a new DataRow.
                If columnas(j) < lector.FieldCount Then
                    Dim valor As Object = lector.GetValue(columnas(j))
                    fila.Item(j) = If(IsNothing(valor), DBNull.Value, valor)
                End If
            Next
            datos.Rows.Add(fila)
        End While
        Return datos
    End Function

    ''' <summary>
    ''' Lee el archivo con DataSet.ReadXml: cada elemento repetido es una fila y sus elementos hijos
    ''' las columnas. Se toma la tabla con el nombre de la tabla de destino, o la primera.
    ''' </summary>
    Private Shared Function LeerXML(ByVal ubicacionArchivo As String, ByVal nombreTabla As String) As DataTable
        Dim ds As New DataSet
        ds.ReadXml(ubicacionArchivo)
        ' ReadXml names each table after its repeated element. The one named like the destination
        ' table is preferred, then the first, and a file with no tables yields an empty table.
        If ds.Tables.Contains(nombreTabla) Then
            Return ds.Tables(nombreTabla)
        End If
        If ds.Tables.Count > 0 Then
            Return ds.Tables(0)
        End If
        Return New DataTable
    End Function

#End Region

End Class
End Namespace
