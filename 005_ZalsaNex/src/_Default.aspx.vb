' Builds a TreeView of audit stages from the database named by the "Audap" connection string, one
' level per expansion. PopulateNode picks the filler from the expanded node's depth: the root gets
' category nodes from EstadosCategorias, and depths 1 and 2 get leaf children whose Paso matches
' the expanded node's Value. Both fillers query through RunQuery and skip adding nodes when it
' returns a DataSet with no tables. A separate button handler reads EstadosAuditorias rows into
' TreeNode objects.
Option Explicit On
Option Strict Off

Imports System.Data.SqlClient
Imports System.Configuration

Partial Public Class _Default
    Inherits System.Web.UI.Page

    Protected Sub BotonDataSet(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The Using block closes the connection, and with it the open reader, when the handler
        ' ends.
        Using objConnection As New SqlConnection(ConfigurationManager.ConnectionStrings("Audap").ConnectionString)
            objConnection.Open()
            Dim objCommand As New SqlCommand("SELECT * FROM EstadosAuditorias", objConnection)
            Dim objReader As SqlDataReader
            objReader = objCommand.ExecuteReader
            Dim nodoEtapa As TreeNode

            While objReader.Read()
                ' A two-character Paso takes the first branch; any other length takes the second.
                If objReader("paso").ToString.Length = 2 Then

                    nodoEtapa = New TreeNode
                    nodoEtapa.Value = objReader("Paso").ToString
                    nodoEtapa.Text = objReader("NombreEtapa")

                Else

                    nodoEtapa = New TreeNode
                    nodoEtapa.Value = objReader("Paso").ToString
                    nodoEtapa.Text = objReader("NombreEtapa")
                End If

            End While


        End Using
    End Sub


#Region "Llenado del árbol de etapas"
    ''Cuando den un Click en + se ejecuta esta procedimiento
    Public Sub PopulateNode(ByVal sender As Object,
    ByVal e As System.Web.UI.WebControls.TreeNodeEventArgs)

        'Verifica el Depth del TreeNode que se Expandira
        Select Case e.Node.Depth
            ' Depth 0 is the root, so its expansion loads the top level.
            Case 0
                'Se Trata del Raiz (root), llena a los Padres (Categories)
                PopulateCategories(e.Node)
                Exit Select
            ' Depth 1 nodes carry a Paso value in Value, which PopulateProducts filters on.
            Case 1
                'Se Trata de uno de los Padres,, llena sus Hijos (Products)
                PopulateProducts(e.Node)
                Exit Select
            Case 2
                PopulateProducts(e.Node)
                Exit Select
        End Select
    End Sub

    Public Sub PopulateCategories(ByVal node As TreeNode)

        '    'Llena el Root TreeNode con los Categorios Padres
        Dim myds As DataSet = _
        RunQuery("Select Paso, nombreEtapa From EstadosCategorias")
        ' A failed query in RunQuery returns a DataSet with no tables, so the expanded node stays
        ' childless.
        If myds.Tables.Count > 0 Then
            Dim mydr As DataRow
            For Each mydr In myds.Tables(0).Rows
                Dim nodoCategoria As New TreeNode
                nodoCategoria.Text = mydr("nombreEtapa").ToString
                nodoCategoria.Value = mydr("Paso").ToString
                ' Children of this node are not loaded now but when it is first expanded, which
                ' reaches PopulateProducts at depth 1.
                nodoCategoria.PopulateOnDemand = True
                ' Clicking the text expands the node instead of selecting it.
                nodoCategoria.SelectAction =
                TreeNodeSelectAction.Expand
                node.ChildNodes.Add(nodoCategoria)

            Next
        End If

    End Sub


    ''' <summary>
    ''' Single quotes in the node value are doubled so it stays inside the SQL literal; a Value of
    ''' O'B becomes the literal 'O''B'.
    ''' </summary>
    Public Sub PopulateProducts(ByVal node As TreeNode)

        'Llena a cada padre con sus Hijos respectivos
        Dim myds As DataSet = _
        RunQuery("Select * From EstadosCategorias Where paso= '" & node.Value.Replace("'", "''") & "'")

        If myds.Tables.Count > 0 Then
            Dim mydr As DataRow
            For Each mydr In myds.Tables(0).Rows
                Dim nodoHijo As New TreeNode(mydr("nombreEtapa").ToString)
                ' Leaf nodes never trigger another populate and do nothing when clicked.
                nodoHijo.PopulateOnDemand = False
                nodoHijo.SelectAction = TreeNodeSelectAction.None
                node.ChildNodes.Add(nodoHijo)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Any exception is swallowed, and the caller receives whatever the DataSet holds, possibly no
    ''' tables.
    ''' </summary>
    Public Function RunQuery(ByVal QueryString As String) As DataSet


        Dim objConn As SqlClient.SqlConnection = Nothing
        Dim objDataadapter As SqlClient.SqlDataAdapter = Nothing
        Dim ds As New DataSet
        Dim strConexion As String = ConfigurationManager.ConnectionStrings("Audap").ConnectionString

        Try
            objConn = New SqlClient.SqlConnection(strConexion)
            objDataadapter = New SqlClient.SqlDataAdapter(QueryString, objConn)
            ' Fill opens the closed connection itself for the query.
            objDataadapter.Fill(ds)
            objConn.Close()
        Catch ex As Exception
            ' The state check avoids closing a connection that never opened or was never created.
            If objConn IsNot Nothing AndAlso objConn.State = Data.ConnectionState.Open Then objConn.Close()
        End Try

        Return ds

    End Function
#End Region


End Class
