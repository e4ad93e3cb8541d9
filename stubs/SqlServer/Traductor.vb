' Stand-in for Microsoft SQL Server: translates the T-SQL the DAOs send into PostgreSQL.
' A tokenizer and a few rewrites over the tokens, not a full parser.

Friend Enum TipoToken
    Espacio
    Palabra
    Citado
    Cadena
    Numero
    Parametro
    Simbolo
End Enum

Friend Class Token
    Public Tipo As TipoToken
    Public Texto As String
    ' Name inside [..] or ".." for Citado tokens.
    Public Nombre As String

    Public Sub New(ByVal tipo As TipoToken, ByVal texto As String)
        Me.Tipo = tipo
        Me.Texto = texto
    End Sub

    Public Function Es(ByVal ParamArray palabras() As String) As Boolean
        If Tipo <> TipoToken.Palabra Then Return False
        For Each p As String In palabras
            If String.Equals(Texto, p, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Public Function EsSimbolo(ByVal s As String) As Boolean
        Return Tipo = TipoToken.Simbolo AndAlso Texto = s
    End Function

    Public ReadOnly Property EsIdentificador() As Boolean
        Get
            Return (Tipo = TipoToken.Palabra AndAlso Not Traductor.EsClave(Texto)) OrElse Tipo = TipoToken.Citado
        End Get
    End Property

    ''' <summary>Name as the query writes it (without brackets).</summary>
    Public ReadOnly Property NombreEscrito() As String
        Get
            If Tipo = TipoToken.Citado Then Return Nombre
            Return Texto
        End Get
    End Property
End Class

''' <summary>One step of a batch: a plain statement or an IF [NOT] EXISTS (...) stmt [ELSE stmt].</summary>
Friend Class Sentencia
    Public Sql As String
    Public Condicion As String
    Public Entonces As Sentencia
    Public SiNo As Sentencia
    ' Output column names of the statement's select list, by position (Nothing for *).
    Public Columnas As List(Of String)
End Class

Friend Class Lote
    Public Sentencias As New List(Of Sentencia)
    ' Spelling of the names the batch writes, lower case -> as written: aliases, and the other names.
    Public Apodos As New Dictionary(Of String, String)
    Public Nombres As New Dictionary(Of String, String)
End Class

Friend NotInheritable Class Traductor

    Private Shared ReadOnly cache As New System.Collections.Concurrent.ConcurrentDictionary(Of String, Lote)

    ' Words that end an identifier list or are keywords, not names.
    Private Shared ReadOnly claves As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "ON", "JOIN", "INNER", "LEFT", "RIGHT", "FULL", "OUTER", "CROSS",
        "GROUP", "ORDER", "BY", "HAVING", "UNION", "ALL", "AS", "INSERT", "INTO", "VALUES", "UPDATE", "SET", "DELETE",
        "CASE", "WHEN", "THEN", "ELSE", "END", "IS", "NULL", "IN", "EXISTS", "LIKE", "BETWEEN", "DISTINCT", "TOP",
        "IF", "DESC", "ASC", "PIVOT", "UNPIVOT", "FOR", "OVER", "PARTITION", "EXCEPT", "INTERSECT", "WITH", "LIMIT"}

    ' PostgreSQL reserved words that SQL Server lets a [bracketed] name be.
    Private Shared ReadOnly reservadasPg As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "all", "analyse", "analyze", "and", "any", "array", "as", "asc", "asymmetric", "both", "case", "cast", "check",
        "collate", "column", "constraint", "create", "current_catalog", "current_date", "current_role", "current_time",
        "current_timestamp", "current_user", "default", "deferrable", "desc", "distinct", "do", "else", "end", "except",
        "false", "fetch", "for", "foreign", "from", "grant", "group", "having", "in", "initially", "intersect", "into",
        "lateral", "leading", "limit", "localtime", "localtimestamp", "not", "null", "offset", "on", "only", "or",
        "order", "placing", "primary", "references", "returning", "select", "session_user", "some", "symmetric",
        "table", "then", "to", "trailing", "true", "union", "unique", "user", "using", "variadic", "when", "where",
        "window", "with"}

    Friend Shared Function EsClave(ByVal palabra As String) As Boolean
        Return claves.Contains(palabra)
    End Function

    Public Shared Function Traducir(ByVal sql As String) As Lote
        Dim lote As Lote = Nothing
        If cache.TryGetValue(sql, lote) Then Return lote
        lote = New Lote
        Dim tokens As List(Of Token) = Normalizar(Tokenizar(sql))
        RecogerNombres(tokens, lote.Apodos, lote.Nombres)
        Dim i As Integer = 0
        Saltar(tokens, i)
        While i < tokens.Count
            lote.Sentencias.Add(Leer(tokens, i))
            Saltar(tokens, i)
        End While
        cache.TryAdd(sql, lote)
        Return lote
    End Function

    '---------------------------------------------------------------- tokens

    Public Shared Function Tokenizar(ByVal sql As String) As List(Of Token)
        Dim res As New List(Of Token)
        Dim i As Integer = 0
        Dim n As Integer = sql.Length
        While i < n
            Dim c As Char = sql(i)
            Dim ini As Integer = i
            If Char.IsWhiteSpace(c) Then
                While i < n AndAlso Char.IsWhiteSpace(sql(i))
                    i += 1
                End While
                res.Add(New Token(TipoToken.Espacio, sql.Substring(ini, i - ini)))
            ElseIf c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                While i < n AndAlso sql(i) <> vbLf
                    i += 1
                End While
                res.Add(New Token(TipoToken.Espacio, " "))
            ElseIf c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                Dim f As Integer = sql.IndexOf("*/", i + 2)
                i = If(f < 0, n, f + 2)
                res.Add(New Token(TipoToken.Espacio, " "))
            ElseIf c = "'"c Then
                i += 1
                While i < n
                    If sql(i) = "'"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "'"c Then
                            i += 2
                            Continue While
                        End If
                        Exit While
                    End If
                    i += 1
                End While
                i = Math.Min(i + 1, n)
                res.Add(New Token(TipoToken.Cadena, sql.Substring(ini, i - ini)))
            ElseIf c = "["c OrElse c = """"c Then
                Dim cierre As Char = If(c = "["c, "]"c, """"c)
                ' The name ends at the first closing character, so a "]]" inside a bracketed name
                ' is not read as a single "]", and a doubled quote inside a quoted name is not
                ' read as one quote. SQL Server reads both as one escaped character inside the
                ' name.
                Dim f As Integer = sql.IndexOf(cierre, i + 1)
                If f < 0 Then f = n - 1
                Dim t As New Token(TipoToken.Citado, sql.Substring(ini, f + 1 - ini))
                t.Nombre = sql.Substring(ini + 1, f - ini - 1)
                res.Add(t)
                i = f + 1
            ElseIf c = "@"c Then
                i += 1
                If i < n AndAlso sql(i) = "@"c Then i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c OrElse sql(i) = "#"c OrElse sql(i) = "$"c)
                    i += 1
                End While
                Dim texto As String = sql.Substring(ini, i - ini)
                res.Add(New Token(If(texto.StartsWith("@@"), TipoToken.Palabra, TipoToken.Parametro), texto))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c)
                    i += 1
                End While
                If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(sql(i + 1)) OrElse sql(i + 1) = "-"c OrElse sql(i + 1) = "+"c) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(sql(i))
                        i += 1
                    End While
                End If
                res.Add(New Token(TipoToken.Numero, sql.Substring(ini, i - ini)))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c OrElse sql(i) = "#"c OrElse sql(i) = "$"c)
                    i += 1
                End While
                res.Add(New Token(TipoToken.Palabra, sql.Substring(ini, i - ini)))
            Else
                Dim dos As String = If(i + 1 < n, sql.Substring(i, 2), "")
                ' Only these two-character operators are joined. SQL Server's !< and !> come out
                ' as "!" followed by "<" or ">", and Normalizar does not join them either, since
                ' it pairs "!" only with "=".
                If dos = "<=" OrElse dos = ">=" OrElse dos = "<>" OrElse dos = "!=" OrElse dos = "::" Then
                    res.Add(New Token(TipoToken.Simbolo, dos))
                    i += 2
                Else
                    res.Add(New Token(TipoToken.Simbolo, c.ToString()))
                    i += 1
                End If
            End If
        End While
        Return res
    End Function

    ''' <summary>Rewrites that need no context: brackets, parameters, dbo., @@IDENTITY, spaced operators.</summary>
    Private Shared Function Normalizar(ByVal t As List(Of Token)) As List(Of Token)
        Dim res As New List(Of Token)
        Dim i As Integer = 0
        While i < t.Count
            Dim tk As Token = t(i)
            Select Case tk.Tipo
                Case TipoToken.Parametro
                    res.Add(New Token(TipoToken.Parametro, "@" & NombreParametro(tk.Texto)))
                Case TipoToken.Citado
                    If tk.Nombre.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso i + 1 < t.Count AndAlso t(i + 1).EsSimbolo(".") Then
                        i += 2
                        Continue While
                    End If
                    Dim q As New Token(TipoToken.Citado, Citar(tk.Nombre))
                    q.Nombre = tk.Nombre
                    res.Add(q)
                Case TipoToken.Palabra
                    If tk.Es("dbo") AndAlso i + 1 < t.Count AndAlso t(i + 1).EsSimbolo(".") Then
                        i += 2
                        Continue While
                    ElseIf tk.Es("@@IDENTITY") Then
                        res.Add(New Token(TipoToken.Palabra, "scope_identity()"))
                    ElseIf tk.Es("ISNULL") AndAlso SiguienteEs(t, i, "(") AndAlso PrimerArgumentoSinTipo(t, Sig(t, i)) Then
                        ' a parameter, NULL or literal first: its type comes from the second argument
                        res.Add(New Token(TipoToken.Palabra, "COALESCE"))
                    Else
                        res.Add(tk)
                    End If
                Case TipoToken.Simbolo
                    ' "< =" and the like are one operator to SQL Server.
                    If (tk.Texto = "<" OrElse tk.Texto = ">" OrElse tk.Texto = "!") Then
                        Dim j As Integer = i + 1
                        While j < t.Count AndAlso t(j).Tipo = TipoToken.Espacio
                            j += 1
                        End While
                        If j < t.Count AndAlso t(j).Tipo = TipoToken.Simbolo AndAlso (t(j).Texto = "=" OrElse (tk.Texto = "<" AndAlso t(j).Texto = ">")) Then
                            res.Add(New Token(TipoToken.Simbolo, tk.Texto & t(j).Texto))
                            i = j + 1
                            Continue While
                        End If
                    End If
                    res.Add(tk)
                Case Else
                    res.Add(tk)
            End Select
            i += 1
        End While
        Return res
    End Function

    Private Shared Function PrimerArgumentoSinTipo(ByVal t As List(Of Token), ByVal parentesis As Integer) As Boolean
        Dim j As Integer = Sig(t, parentesis)
        If j >= t.Count Then Return False
        Dim k As Integer = Sig(t, j)
        If k >= t.Count OrElse Not t(k).EsSimbolo(",") Then Return False
        Return t(j).Tipo = TipoToken.Parametro OrElse t(j).Tipo = TipoToken.Cadena OrElse t(j).Es("NULL")
    End Function

    Friend Shared Function NombreParametro(ByVal nombre As String) As String
        Return nombre.Trim().TrimStart("@"c).ToLowerInvariant()
    End Function

    Private Shared Function Citar(ByVal nombre As String) As String
        Dim simple As Boolean = nombre.Length > 0 AndAlso (Char.IsLetter(nombre(0)) OrElse nombre(0) = "_"c)
        For Each ch As Char In nombre
            If Not (Char.IsLetterOrDigit(ch) OrElse ch = "_"c) Then simple = False
        Next
        If simple AndAlso Not reservadasPg.Contains(nombre) Then Return nombre
        Return """" & nombre.ToLowerInvariant().Replace("""", """""") & """"
    End Function

    Private Shared Function SiguienteEs(ByVal t As List(Of Token), ByVal i As Integer, ByVal simbolo As String) As Boolean
        Dim j As Integer = Sig(t, i)
        Return j < t.Count AndAlso t(j).EsSimbolo(simbolo)
    End Function

    ''' <summary>Index of the next token after i that is not space.</summary>
    Private Shared Function Sig(ByVal t As List(Of Token), ByVal i As Integer) As Integer
        Dim j As Integer = i + 1
        While j < t.Count AndAlso t(j).Tipo = TipoToken.Espacio
            j += 1
        End While
        Return j
    End Function

    ''' <summary>Index of the previous token before i that is not space, or -1.</summary>
    Private Shared Function Ant(ByVal t As List(Of Token), ByVal i As Integer) As Integer
        Dim j As Integer = i - 1
        While j >= 0 AndAlso t(j).Tipo = TipoToken.Espacio
            j -= 1
        End While
        Return j
    End Function

    Private Shared Sub Saltar(ByVal t As List(Of Token), ByRef i As Integer)
        While i < t.Count AndAlso (t(i).Tipo = TipoToken.Espacio OrElse t(i).EsSimbolo(";"))
            i += 1
        End While
    End Sub

    ''' <summary>Index of the ")" that closes the "(" at i.</summary>
    Private Shared Function Cierre(ByVal t As List(Of Token), ByVal i As Integer) As Integer
        Dim nivel As Integer = 0
        For j As Integer = i To t.Count - 1
            If t(j).EsSimbolo("(") Then nivel += 1
            If t(j).EsSimbolo(")") Then
                nivel -= 1
                If nivel = 0 Then Return j
            End If
        Next
        Return t.Count - 1
    End Function

    ''' <summary>Index of the "(" that opens the ")" at i.</summary>
    Private Shared Function Apertura(ByVal t As List(Of Token), ByVal i As Integer) As Integer
        Dim nivel As Integer = 0
        For j As Integer = i To 0 Step -1
            If t(j).EsSimbolo(")") Then nivel += 1
            If t(j).EsSimbolo("(") Then
                nivel -= 1
                If nivel = 0 Then Return j
            End If
        Next
        Return 0
    End Function

    ''' <summary>Splits [desde, hasta) at the commas of its own level.</summary>
    Private Shared Function PartirComas(ByVal t As List(Of Token), ByVal desde As Integer, ByVal hasta As Integer) As List(Of List(Of Token))
        Dim res As New List(Of List(Of Token))
        Dim actual As New List(Of Token)
        Dim nivel As Integer = 0
        For j As Integer = desde To hasta - 1
            Dim tk As Token = t(j)
            If tk.EsSimbolo("(") OrElse tk.Es("CASE") Then nivel += 1
            If tk.EsSimbolo(")") OrElse tk.Es("END") Then nivel -= 1
            If nivel = 0 AndAlso tk.EsSimbolo(",") Then
                res.Add(actual)
                actual = New List(Of Token)
            Else
                actual.Add(tk)
            End If
        Next
        res.Add(actual)
        Return res
    End Function

    Private Shared Function Texto(ByVal t As IEnumerable(Of Token)) As String
        Dim sb As New StringBuilder
        For Each tk As Token In t
            sb.Append(tk.Texto)
        Next
        Return sb.ToString()
    End Function

    Private Shared Function Recortar(ByVal t As List(Of Token)) As List(Of Token)
        Dim a As Integer = 0
        Dim b As Integer = t.Count - 1
        While a <= b AndAlso t(a).Tipo = TipoToken.Espacio
            a += 1
        End While
        While b >= a AndAlso t(b).Tipo = TipoToken.Espacio
            b -= 1
        End While
        Return t.GetRange(a, b - a + 1)
    End Function

    '---------------------------------------------------------------- statements

    ''' <summary>Reads one statement (or IF .. ELSE ..) from i; leaves i after it.</summary>
    Private Shared Function Leer(ByVal t As List(Of Token), ByRef i As Integer) As Sentencia
        If t(i).Es("IF") Then
            Dim s As New Sentencia
            Dim cond As New List(Of Token)
            Dim nivel As Integer = 0
            i += 1
            While i < t.Count
                Dim tk As Token = t(i)
                If nivel = 0 AndAlso tk.Es("SELECT", "INSERT", "UPDATE", "DELETE", "IF", "BEGIN") Then Exit While
                If tk.EsSimbolo("(") Then nivel += 1
                If tk.EsSimbolo(")") Then nivel -= 1
                cond.Add(tk)
                i += 1
            End While
            cond = Reescribir(cond)
            s.Condicion = "SELECT CASE WHEN " & Texto(cond) & " THEN 1 ELSE 0 END"
            Saltar(t, i)
            If i >= t.Count Then Throw New FormatException("IF sin sentencia: " & Texto(t))
            s.Entonces = Leer(t, i)
            Dim j As Integer = i
            Saltar(t, j)
            If j < t.Count AndAlso t(j).Es("ELSE") Then
                i = j + 1
                Saltar(t, i)
                s.SiNo = Leer(t, i)
            End If
            Return s
        End If

        Dim tokens As New List(Of Token)
        Dim tipo As String = t(i).Texto.ToUpperInvariant()
        Dim conFilas As Boolean = False
        Dim profundidad As Integer = 0
        While i < t.Count
            Dim tk As Token = t(i)
            If profundidad = 0 Then
                If tk.EsSimbolo(";") Then
                    i += 1
                    Exit While
                End If
                If tokens.Count > 0 Then
                    If tk.Es("INSERT", "UPDATE", "DELETE", "IF", "ELSE") Then Exit While
                    If tk.Es("SELECT") Then
                        Dim a As Integer = Ant(t, i)
                        If a >= 0 AndAlso (t(a).Es("UNION", "ALL", "EXCEPT", "INTERSECT") OrElse t(a).EsSimbolo("(")) Then
                            ' part of this statement
                        ElseIf tipo = "INSERT" AndAlso Not conFilas Then
                            conFilas = True
                        Else
                            Exit While
                        End If
                    End If
                    If tk.Es("VALUES") Then conFilas = True
                End If
            End If
            If tk.EsSimbolo("(") OrElse tk.Es("CASE") Then profundidad += 1
            If tk.EsSimbolo(")") OrElse tk.Es("END") Then profundidad -= 1
            tokens.Add(tk)
            i += 1
        End While

        tokens = Recortar(tokens)
        Dim res As New Sentencia
        If tokens.Count > 0 AndAlso tokens(0).Es("SELECT") Then res.Columnas = ColumnasSelect(tokens, 0)
        tokens = Reescribir(tokens)
        If tokens.Count > 0 AndAlso tokens(0).Es("SELECT") Then OrdenUnion(tokens)
        If tokens.Count > 0 AndAlso tokens(0).Es("DELETE") Then tokens = ReescribirDelete(tokens)
        If tokens.Count > 0 AndAlso tokens(0).Es("UPDATE") Then tokens = ReescribirUpdate(tokens)
        res.Sql = Texto(tokens)
        Return res
    End Function

    ''' <summary>
    ''' The ORDER BY of a UNION names output columns: SQL Server lets them carry a table qualifier, and
    ''' takes a qualified column that the first SELECT lists under an alias as that alias.
    ''' </summary>
    Private Shared Sub OrdenUnion(ByVal t As List(Of Token))
        If BuscarNivel0(t, 0, "UNION") < 0 Then Return
        Dim pOrder As Integer = -1
        Dim nivel As Integer = 0
        For j As Integer = 0 To t.Count - 1
            If t(j).EsSimbolo("(") OrElse t(j).Es("CASE") Then nivel += 1
            If t(j).EsSimbolo(")") OrElse t(j).Es("END") Then nivel -= 1
            If nivel = 0 AndAlso t(j).Es("UNION") Then pOrder = -1
            If nivel = 0 AndAlso t(j).Es("ORDER") Then pOrder = j
        Next
        If pOrder < 0 Then Return
        Dim pFrom As Integer = BuscarNivel0(t, 0, "FROM")
        For j As Integer = t.Count - 2 To pOrder + 1 Step -1
            If j < t.Count - 1 AndAlso t(j).EsSimbolo(".") AndAlso t(j - 1).EsIdentificador AndAlso t(j + 1).EsIdentificador Then
                For k As Integer = 2 To pFrom - 1
                    Dim pAs As Integer = Sig(t, k)
                    Dim pAlias As Integer = Sig(t, pAs)
                    If t(k - 1).EsSimbolo(".") AndAlso t(k - 2).NombreEscrito.Equals(t(j - 1).NombreEscrito, StringComparison.OrdinalIgnoreCase) AndAlso
                       t(k).NombreEscrito.Equals(t(j + 1).NombreEscrito, StringComparison.OrdinalIgnoreCase) AndAlso pAlias < pFrom AndAlso
                       t(pAs).Es("AS") AndAlso t(pAlias).EsIdentificador Then
                        t(j + 1) = t(pAlias)
                    End If
                Next
                t.RemoveRange(j - 1, 2)
                j -= 1
            End If
        Next
    End Sub

    ''' <summary>The rewrites inside an expression or query: CONVERT, CAST types, TOP, PIVOT, UNPIVOT.</summary>
    Private Shared Function Reescribir(ByVal entrada As List(Of Token)) As List(Of Token)
        Dim t As New List(Of Token)(entrada)
        ReescribirConvert(t)
        ReescribirPivot(t)
        ReescribirUnpivot(t)
        ReescribirTop(t)
        ReescribirCasoVacio(t)
        Return t
    End Function

    ' CASE ... THEN '' ELSE fecha END: SQL Server turns the '' into the type of the other results
    ' (1900-01-01 for a date, 0 for a number); compat_vacio(other result) gives that value.
    Private Shared Sub ReescribirCasoVacio(ByVal t As List(Of Token))
        For i As Integer = t.Count - 1 To 0 Step -1
            If Not t(i).Es("CASE") Then Continue For
            ' the results of this CASE: after THEN up to WHEN/ELSE/END, after ELSE up to END (its own level)
            Dim resultados As New List(Of KeyValuePair(Of Integer, Integer))
            Dim nivel As Integer = 0
            Dim inicio As Integer = -1
            For j As Integer = i + 1 To t.Count - 1
                Dim tk As Token = t(j)
                If nivel = 0 AndAlso tk.Es("WHEN", "ELSE", "END") AndAlso inicio >= 0 Then
                    resultados.Add(New KeyValuePair(Of Integer, Integer)(inicio, j))
                    inicio = -1
                End If
                If nivel = 0 AndAlso tk.Es("END") Then Exit For
                If nivel = 0 AndAlso tk.Es("THEN", "ELSE") Then inicio = j + 1
                If tk.EsSimbolo("(") OrElse tk.Es("CASE") Then nivel += 1
                If tk.EsSimbolo(")") OrElse tk.Es("END") Then nivel -= 1
            Next
            Dim testigo As String = Nothing
            For Each r As KeyValuePair(Of Integer, Integer) In resultados
                Dim expr As List(Of Token) = Recortar(t.GetRange(r.Key, r.Value - r.Key))
                If expr.Count = 0 OrElse expr.Exists(Function(x) x.Tipo = TipoToken.Cadena OrElse x.Tipo = TipoToken.Parametro OrElse x.Es("NULL")) Then Continue For
                If expr.Count = 1 AndAlso expr(0).Tipo = TipoToken.Numero Then Continue For
                testigo = Texto(expr)
                Exit For
            Next
            If testigo Is Nothing Then Continue For
            For Each r As KeyValuePair(Of Integer, Integer) In resultados
                Dim expr As List(Of Token) = Recortar(t.GetRange(r.Key, r.Value - r.Key))
                If expr.Count = 1 AndAlso expr(0).Texto = "''" Then
                    t(t.IndexOf(expr(0), r.Key)) = New Token(TipoToken.Palabra, "compat_vacio(" & testigo & ")")
                End If
            Next
        Next
    End Sub

    ' CONVERT(type, expr[, style]) -> CAST(expr AS type); CAST(x AS sqlservertype) -> PostgreSQL type.
    Private Shared Sub ReescribirConvert(ByVal t As List(Of Token))
        Dim i As Integer = 0
        While i < t.Count
            If t(i).Es("CONVERT") AndAlso SiguienteEs(t, i, "(") Then
                Dim a As Integer = Sig(t, i)
                Dim c As Integer = Cierre(t, a)
                Dim args As List(Of List(Of Token)) = PartirComas(t, a + 1, c)
                If args.Count >= 2 Then
                    Dim tipoSql As String = TipoPg(Texto(Recortar(args(0))))
                    Dim nuevo As New List(Of Token)
                    ' Only style 113 is honoured; any other style argument of CONVERT is dropped.
                    ' SQL Server formats the value by that style; for example, 103 gives
                    ' dd/mm/yyyy when a date is converted to a string.
                    If args.Count >= 3 AndAlso Texto(Recortar(args(2))) = "113" Then
                        ' Style 113: dd mon yyyy hh:mi:ss:mmm (24h)
                        nuevo.AddRange(Tokenizar("CAST(to_char("))
                        nuevo.AddRange(args(1))
                        nuevo.AddRange(Tokenizar(", 'DD Mon YYYY HH24:MI:SS:MS') AS " & tipoSql & ")"))
                    Else
                        nuevo.AddRange(Tokenizar("CAST("))
                        nuevo.AddRange(args(1))
                        nuevo.AddRange(Tokenizar(" AS " & tipoSql & ")"))
                    End If
                    t.RemoveRange(i, c - i + 1)
                    t.InsertRange(i, nuevo)
                End If
            ElseIf t(i).Es("CAST") AndAlso SiguienteEs(t, i, "(") Then
                Dim a As Integer = Sig(t, i)
                Dim c As Integer = Cierre(t, a)
                ' the last AS of the CAST's own level
                Dim nivel As Integer = 0
                Dim posAs As Integer = -1
                For j As Integer = a + 1 To c - 1
                    If t(j).EsSimbolo("(") Then nivel += 1
                    If t(j).EsSimbolo(")") Then nivel -= 1
                    If nivel = 0 AndAlso t(j).Es("AS") Then posAs = j
                Next
                If posAs > 0 Then
                    Dim tipoSql As String = TipoPg(Texto(Recortar(t.GetRange(posAs + 1, c - posAs - 1))))
                    t.RemoveRange(posAs + 1, c - posAs - 1)
                    t.InsertRange(posAs + 1, Tokenizar(" " & tipoSql))
                End If
            End If
            i += 1
        End While
    End Sub

    Friend Shared Function TipoPg(ByVal tipo As String) As String
        Dim base As String = tipo
        Dim resto As String = ""
        Dim p As Integer = tipo.IndexOf("("c)
        If p >= 0 Then
            base = tipo.Substring(0, p).Trim()
            resto = tipo.Substring(p).Replace(" ", "")
        End If
        If resto.Equals("(max)", StringComparison.OrdinalIgnoreCase) Then resto = ""
        Select Case base.ToLowerInvariant()
            ' datetime and smalldatetime become timestamp, which keeps microseconds. SQL Server
            ' rounds datetime to steps of .000, .003 or .007 seconds and smalldatetime to the
            ' minute.
            Case "datetime", "datetime2", "smalldatetime" : Return "timestamp"
            Case "float" : Return "double precision"
            Case "nvarchar", "varchar" : Return "varchar" & If(resto = "" AndAlso p < 0, "(30)", resto)
            Case "decimal", "numeric" : Return "numeric" & If(resto = "", "(18,0)", resto)
            Case "nchar", "char" : Return "char" & resto
            Case "ntext", "text" : Return "text"
            Case "tinyint" : Return "smallint"
            Case "bit" : Return "boolean"
            Case "money", "smallmoney" : Return "numeric(19,4)"
            Case "int" : Return "integer"
            Case "uniqueidentifier" : Return "uuid"
            Case Else : Return tipo
        End Select
    End Function

    ' SELECT [DISTINCT] TOP n ... -> SELECT [DISTINCT] ... LIMIT n
    Private Shared Sub ReescribirTop(ByVal t As List(Of Token))
        Dim i As Integer = 0
        While i < t.Count
            If t(i).Es("SELECT") Then
                Dim j As Integer = Sig(t, i)
                If j < t.Count AndAlso t(j).Es("DISTINCT", "ALL") Then j = Sig(t, j)
                If j < t.Count AndAlso t(j).Es("TOP") Then
                    Dim k As Integer = Sig(t, j)
                    Dim cuantos As String
                    Dim finTop As Integer
                    ' TOP n PERCENT and TOP n WITH TIES get no special handling: n becomes the
                    ' LIMIT and the PERCENT or WITH TIES words stay where they were. SQL Server
                    ' returns n percent of the rows, or the tied rows as well.
                    If t(k).EsSimbolo("(") Then
                        finTop = Cierre(t, k)
                        cuantos = Texto(t.GetRange(k + 1, finTop - k - 1))
                    Else
                        finTop = k
                        cuantos = t(k).Texto
                    End If
                    t.RemoveRange(j, finTop - j + 1)
                    ' end of this SELECT: the ")" that closes its level, a UNION at its level, or the end
                    Dim nivel As Integer = 0
                    Dim fin As Integer = t.Count
                    Dim enUnion As Boolean = False
                    For m As Integer = i + 1 To t.Count - 1
                        If t(m).EsSimbolo("(") Then nivel += 1
                        If t(m).EsSimbolo(")") Then
                            If nivel = 0 Then
                                fin = m
                                Exit For
                            End If
                            nivel -= 1
                        End If
                        If nivel = 0 AndAlso t(m).Es("UNION", "EXCEPT", "INTERSECT") Then
                            fin = m
                            enUnion = True
                            Exit For
                        End If
                    Next
                    Dim a As Integer = Ant(t, i)
                    If a >= 0 AndAlso t(a).Es("UNION", "ALL", "EXCEPT", "INTERSECT") Then enUnion = True
                    If enUnion Then
                        t.Insert(fin, New Token(TipoToken.Palabra, " LIMIT " & cuantos & ") "))
                        t.Insert(i, New Token(TipoToken.Simbolo, "("))
                        i += 1
                    Else
                        t.Insert(fin, New Token(TipoToken.Palabra, " LIMIT " & cuantos & " "))
                    End If
                End If
            End If
            i += 1
        End While
    End Sub

    ''' <summary>Output names of the select list starting at the SELECT at index i (Nothing where unnamed, Nothing list if *).</summary>
    Private Shared Function ColumnasSelect(ByVal t As List(Of Token), ByVal i As Integer) As List(Of String)
        Dim desde As Integer = Sig(t, i)
        If desde < t.Count AndAlso t(desde).Es("DISTINCT", "ALL") Then desde = Sig(t, desde)
        If desde < t.Count AndAlso t(desde).Es("TOP") Then
            desde = Sig(t, desde)
            If t(desde).EsSimbolo("(") Then desde = Cierre(t, desde)
            desde = Sig(t, desde)
        End If
        Dim nivel As Integer = 0
        Dim hasta As Integer = t.Count
        For j As Integer = desde To t.Count - 1
            If t(j).EsSimbolo("(") OrElse t(j).Es("CASE") Then nivel += 1
            If t(j).EsSimbolo(")") OrElse t(j).Es("END") Then nivel -= 1
            If nivel < 0 OrElse (nivel = 0 AndAlso t(j).Es("FROM", "UNION", "EXCEPT", "INTERSECT", "INTO")) Then
                hasta = j
                Exit For
            End If
        Next
        Dim res As New List(Of String)
        For Each item As List(Of Token) In PartirComas(t, desde, hasta)
            item = Recortar(item)
            If item.Count = 0 Then Return Nothing
            Dim ultimo As Token = item(item.Count - 1)
            If ultimo.EsSimbolo("*") Then Return Nothing
            If ultimo.EsIdentificador Then
                res.Add(ultimo.NombreEscrito)
            ElseIf ultimo.Tipo = TipoToken.Cadena AndAlso item.Count >= 3 AndAlso item(Ant(item, item.Count - 1)).Es("AS") Then
                res.Add(ultimo.Texto.Trim("'"c))
            Else
                res.Add(Nothing)
            End If
        Next
        Return res
    End Function

    ' (subquery) AS a PIVOT (agg(col) FOR pivcol IN ([v1], ...)) AS b
    '  -> (SELECT <other columns>, agg(CASE WHEN CAST(pivcol AS text) = 'v1' THEN col END) AS "v1", ... FROM (subquery) AS a GROUP BY <other columns>) AS b
    Private Shared Sub ReescribirPivot(ByVal t As List(Of Token))
        Dim i As Integer = 0
        While i < t.Count
            If t(i).Es("PIVOT") AndAlso SiguienteEs(t, i, "(") Then
                Dim aliasFuente As Integer = Ant(t, i)
                Dim k As Integer = Ant(t, aliasFuente)
                If t(k).Es("AS") Then k = Ant(t, k)
                If Not t(k).EsSimbolo(")") Then
                    i += 1
                    Continue While
                End If
                Dim inicio As Integer = Apertura(t, k)
                Dim columnas As List(Of String) = ColumnasSelect(t, Sig(t, inicio))
                Dim a As Integer = Sig(t, i)
                Dim c As Integer = Cierre(t, a)
                ' agg ( args ) FOR pivcol IN ( values )
                Dim pAgg As Integer = Sig(t, a)
                Dim pArgs As Integer = Sig(t, pAgg)
                Dim cArgs As Integer = Cierre(t, pArgs)
                Dim argumentos As String = Texto(t.GetRange(pArgs + 1, cArgs - pArgs - 1))
                Dim pFor As Integer = Sig(t, cArgs)
                Dim pCol As Integer = Sig(t, pFor)
                Dim pIn As Integer = pCol
                Dim colPivot As New List(Of Token)
                While Not t(pIn).Es("IN")
                    colPivot.Add(t(pIn))
                    pIn += 1
                End While
                Dim pLista As Integer = Sig(t, pIn)
                Dim cLista As Integer = Cierre(t, pLista)
                Dim valores As List(Of List(Of Token)) = PartirComas(t, pLista + 1, cLista)
                Dim pAlias As Integer = Sig(t, c)
                If t(pAlias).Es("AS") Then pAlias = Sig(t, pAlias)
                Dim nombreCol As String = Texto(Recortar(colPivot))
                Dim nombreArg As String = argumentos.Trim()
                Dim otras As New List(Of String)
                If columnas IsNot Nothing Then
                    For Each col As String In columnas
                        If col Is Nothing Then Continue For
                        If col.Equals(UltimoNombre(nombreCol), StringComparison.OrdinalIgnoreCase) Then Continue For
                        If col.Equals(UltimoNombre(nombreArg), StringComparison.OrdinalIgnoreCase) Then Continue For
                        otras.Add(col)
                    Next
                End If
                Dim sb As New StringBuilder("(SELECT ")
                For Each o As String In otras
                    sb.Append(o).Append(", ")
                Next
                Dim primero As Boolean = True
                For Each v As List(Of Token) In valores
                    Dim vt As List(Of Token) = Recortar(v)
                    Dim valor As String = vt(0).NombreEscrito
                    If Not primero Then sb.Append(", ")
                    primero = False
                    sb.Append(t(pAgg).Texto).Append("(CASE WHEN CAST(").Append(nombreCol).Append(" AS text) = '").Append(valor.Replace("'", "''")).Append("' THEN ").Append(argumentos).Append(" END) AS ").Append(Citar(valor))
                Next
                sb.Append(" FROM ").Append(Texto(t.GetRange(inicio, aliasFuente - inicio + 1)))
                If otras.Count > 0 Then sb.Append(" GROUP BY ").Append(String.Join(", ", otras))
                sb.Append(") ")
                Dim nuevo As List(Of Token) = Tokenizar(sb.ToString())
                t.RemoveRange(inicio, pAlias - inicio)
                t.InsertRange(inicio, nuevo)
                i = inicio + nuevo.Count
                Continue While
            End If
            i += 1
        End While
    End Sub

    ' (subquery) AS a UNPIVOT (valcol FOR keycol IN (c1, ...)) AS b
    '  -> (SELECT a.<others>, u__.keycol, u__.valcol FROM (subquery) AS a CROSS JOIN LATERAL (VALUES ('c1', a.c1), ...) AS u__(keycol, valcol) WHERE u__.valcol IS NOT NULL) AS b
    Private Shared Sub ReescribirUnpivot(ByVal t As List(Of Token))
        Dim i As Integer = 0
        While i < t.Count
            If t(i).Es("UNPIVOT") AndAlso SiguienteEs(t, i, "(") Then
                Dim aliasFuente As Integer = Ant(t, i)
                Dim nombreFuente As String = t(aliasFuente).Texto
                Dim k As Integer = Ant(t, aliasFuente)
                If t(k).Es("AS") Then k = Ant(t, k)
                Dim inicio As Integer = k
                Dim columnas As List(Of String) = Nothing
                If t(k).EsSimbolo(")") Then
                    inicio = Apertura(t, k)
                    columnas = ColumnasSelect(t, Sig(t, inicio))
                End If
                Dim a As Integer = Sig(t, i)
                Dim c As Integer = Cierre(t, a)
                Dim pVal As Integer = Sig(t, a)
                Dim pFor As Integer = Sig(t, pVal)
                Dim pClave As Integer = Sig(t, pFor)
                Dim pIn As Integer = Sig(t, pClave)
                Dim pLista As Integer = Sig(t, pIn)
                Dim cLista As Integer = Cierre(t, pLista)
                Dim lista As New List(Of String)
                For Each v As List(Of Token) In PartirComas(t, pLista + 1, cLista)
                    lista.Add(Recortar(v)(0).NombreEscrito)
                Next
                Dim pAlias As Integer = Sig(t, c)
                If t(pAlias).Es("AS") Then pAlias = Sig(t, pAlias)
                Dim valor As String = t(pVal).Texto
                Dim clave As String = t(pClave).Texto
                Dim sb As New StringBuilder("(SELECT ")
                If columnas Is Nothing Then
                    sb.Append(nombreFuente).Append(".*, ")
                Else
                    For Each col As String In columnas
                        If col Is Nothing OrElse lista.Exists(Function(x) x.Equals(col, StringComparison.OrdinalIgnoreCase)) Then Continue For
                        sb.Append(nombreFuente).Append(".").Append(col).Append(", ")
                    Next
                End If
                sb.Append("u__.").Append(clave).Append(", u__.").Append(valor)
                sb.Append(" FROM ").Append(Texto(t.GetRange(inicio, aliasFuente - inicio + 1)))
                sb.Append(" CROSS JOIN LATERAL (VALUES ")
                For n As Integer = 0 To lista.Count - 1
                    If n > 0 Then sb.Append(", ")
                    sb.Append("('").Append(lista(n)).Append("', ").Append(nombreFuente).Append(".").Append(Citar(lista(n))).Append(")")
                Next
                sb.Append(") AS u__(").Append(clave).Append(", ").Append(valor).Append(") WHERE u__.").Append(valor).Append(" IS NOT NULL) ")
                Dim nuevo As List(Of Token) = Tokenizar(sb.ToString())
                t.RemoveRange(inicio, pAlias - inicio)
                t.InsertRange(inicio, nuevo)
                i = inicio + nuevo.Count
                Continue While
            End If
            i += 1
        End While
    End Sub

    Private Shared Function UltimoNombre(ByVal nombre As String) As String
        Dim p As Integer = nombre.LastIndexOf("."c)
        Return If(p >= 0, nombre.Substring(p + 1), nombre).Trim()
    End Function

    ''' <summary>Index of the first FROM at the statement's own level after desde, or -1.</summary>
    Private Shared Function BuscarNivel0(ByVal t As List(Of Token), ByVal desde As Integer, ByVal palabra As String) As Integer
        Dim nivel As Integer = 0
        For j As Integer = desde To t.Count - 1
            If t(j).EsSimbolo("(") OrElse t(j).Es("CASE") Then nivel += 1
            If t(j).EsSimbolo(")") OrElse t(j).Es("END") Then nivel -= 1
            If nivel = 0 AndAlso t(j).Es(palabra) Then Return j
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The table that a FROM clause names as objetivo (objetivo itself, or the table it aliases); Nothing if
    ''' absent. referencia is how the FROM clause calls that table (its alias, if it has one).
    ''' </summary>
    Private Shared Function TablaDe(ByVal t As List(Of Token), ByVal desde As Integer, ByVal objetivo As String, ByRef referencia As String) As String
        Dim nivel As Integer = 0
        For j As Integer = desde To t.Count - 1
            If t(j).EsSimbolo("(") Then nivel += 1
            If t(j).EsSimbolo(")") Then nivel -= 1
            If nivel = 0 AndAlso t(j).EsIdentificador AndAlso t(j).NombreEscrito.Equals(objetivo, StringComparison.OrdinalIgnoreCase) Then
                Dim a As Integer = Ant(t, j)
                If a >= 0 AndAlso t(a).EsSimbolo(".") Then Continue For
                Dim n As Integer = Sig(t, j)
                If n < t.Count AndAlso t(n).EsSimbolo(".") Then Continue For
                If a >= 0 AndAlso t(a).Es("AS") Then a = Ant(t, a)
                If a >= 0 AndAlso t(a).EsIdentificador Then
                    referencia = t(j).Texto
                    Return t(a).Texto
                End If
                If a >= 0 AndAlso (t(a).Es("FROM", "JOIN") OrElse t(a).EsSimbolo(",")) Then
                    referencia = t(j).Texto
                    If n < t.Count AndAlso t(n).Es("AS") Then n = Sig(t, n)
                    If n < t.Count AndAlso t(n).EsIdentificador Then referencia = t(n).Texto
                    Return t(j).Texto
                End If
            End If
        Next
        Return Nothing
    End Function

    ' DELETE t FROM t JOIN ... WHERE ...  ->  DELETE FROM table WHERE ctid IN (SELECT t.ctid FROM t JOIN ... WHERE ...)
    Private Shared Function ReescribirDelete(ByVal t As List(Of Token)) As List(Of Token)
        Dim j As Integer = Sig(t, 0)
        If j >= t.Count Then Return t
        If t(j).Es("FROM") Then j = Sig(t, j)
        Dim objetivo As String = t(j).NombreEscrito
        Dim pFrom As Integer = Sig(t, j)
        If pFrom >= t.Count OrElse Not t(pFrom).Es("FROM") Then
            ' DELETE t WHERE ... (FROM is optional in T-SQL)
            If t(Sig(t, 0)).Es("FROM") Then Return t
            Return Tokenizar("DELETE FROM " & Texto(t.GetRange(j, t.Count - j)))
        End If
        Dim referencia As String = objetivo
        Dim tabla As String = TablaDe(t, pFrom + 1, objetivo, referencia)
        If tabla Is Nothing Then tabla = objetivo
        Dim sql As String = "DELETE FROM " & tabla & " WHERE ctid IN (SELECT " & referencia & ".ctid FROM" & Texto(t.GetRange(pFrom + 1, t.Count - pFrom - 1)) & ")"
        Return Tokenizar(sql)
    End Function

    ' UPDATE t SET a = x FROM t JOIN ... WHERE ...
    '  -> UPDATE table AS upd__ SET a = sub__.v1 FROM (SELECT t.ctid AS ctid__, (x) AS v1 FROM t JOIN ... WHERE ...) AS sub__ WHERE upd__.ctid = sub__.ctid__
    Private Shared Function ReescribirUpdate(ByVal t As List(Of Token)) As List(Of Token)
        Dim j As Integer = Sig(t, 0)
        Dim objetivo As String = t(j).NombreEscrito
        Dim pSet As Integer = BuscarNivel0(t, j, "SET")
        If pSet < 0 Then Return t
        Dim pFrom As Integer = BuscarNivel0(t, pSet, "FROM")
        Dim pWhere As Integer = BuscarNivel0(t, pSet, "WHERE")
        Dim finSet As Integer = If(pFrom >= 0, pFrom, If(pWhere >= 0, pWhere, t.Count))
        Dim asignaciones As New List(Of KeyValuePair(Of String, String))
        For Each item As List(Of Token) In PartirComas(t, pSet + 1, finSet)
            item = Recortar(item)
            Dim igual As Integer = item.FindIndex(Function(x) x.EsSimbolo("="))
            If igual <= 0 Then Return t
            Dim destino As List(Of Token) = Recortar(item.GetRange(0, igual))
            asignaciones.Add(New KeyValuePair(Of String, String)(destino(destino.Count - 1).Texto, Texto(item.GetRange(igual + 1, item.Count - igual - 1))))
        Next
        Dim tabla As String = Nothing
        Dim referencia As String = objetivo
        If pFrom >= 0 Then tabla = TablaDe(t, pFrom + 1, objetivo, referencia)
        Dim sb As New StringBuilder
        If tabla Is Nothing Then
            ' plain UPDATE (or a FROM that PostgreSQL reads the same way): only unqualify the SET targets
            sb.Append(Texto(t.GetRange(0, pSet + 1))).Append(" ")
            For n As Integer = 0 To asignaciones.Count - 1
                If n > 0 Then sb.Append(", ")
                sb.Append(asignaciones(n).Key).Append(" =").Append(asignaciones(n).Value)
            Next
            sb.Append(" ").Append(Texto(t.GetRange(finSet, t.Count - finSet)))
        Else
            sb.Append("UPDATE ").Append(tabla).Append(" AS upd__ SET ")
            For n As Integer = 0 To asignaciones.Count - 1
                If n > 0 Then sb.Append(", ")
                sb.Append(asignaciones(n).Key).Append(" = sub__.v").Append(n)
            Next
            sb.Append(" FROM (SELECT ").Append(referencia).Append(".ctid AS ctid__")
            For n As Integer = 0 To asignaciones.Count - 1
                sb.Append(", (").Append(asignaciones(n).Value).Append(") AS v").Append(n)
            Next
            sb.Append(" FROM").Append(Texto(t.GetRange(pFrom + 1, t.Count - pFrom - 1)))
            sb.Append(") AS sub__ WHERE upd__.ctid = sub__.ctid__")
        End If
        Return Tokenizar(sb.ToString())
    End Function

    '---------------------------------------------------------------- names

    ''' <summary>Spelling of the names the batch writes: aliases (after AS), and any other identifier.</summary>
    Private Shared Sub RecogerNombres(ByVal t As List(Of Token), ByVal aliases As Dictionary(Of String, String), ByVal nombres As Dictionary(Of String, String))
        For j As Integer = 0 To t.Count - 1
            If t(j).EsIdentificador Then
                Dim a As Integer = Ant(t, j)
                Dim clave As String = t(j).NombreEscrito.ToLowerInvariant()
                If a >= 0 AndAlso t(a).Es("AS") AndAlso Not aliases.ContainsKey(clave) Then aliases(clave) = t(j).NombreEscrito
            End If
        Next
        For j As Integer = 0 To t.Count - 1
            If t(j).EsIdentificador Then
                Dim clave As String = t(j).NombreEscrito.ToLowerInvariant()
                If Not nombres.ContainsKey(clave) Then nombres(clave) = t(j).NombreEscrito
            End If
        Next
    End Sub

End Class
