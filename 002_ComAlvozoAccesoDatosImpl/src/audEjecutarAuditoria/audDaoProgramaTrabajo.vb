' Lists the entries of the menu table whose idMenu starts with '0404' and is longer than six
' characters. Each entry is paired with the description of the six-character menu entry it starts
' with, returned as etapa. Ordering by idMenu places the entries that share a prefix next to each
' other.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audEjecutarAuditoria

    Public Class audDaoProgramaTrabajo


        Public Function ConsultarActividadesporEtapa() As DataSet
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' LEFT(menu.idMenu,6) gives the parent key, so '04040102' yields idetapa '040401'. The
            ' LEFT JOIN keeps an entry even when no six-character parent exists, and its etapa is
            ' then NULL.
            Dim sqlQuery As String = _
            "  SELECT menu.idMenu,menu.descripcion, " & _
            " LEFT(menu.idMenu,6) as idetapa," & _
            "etapita.descripcion as etapa " & _
            " FROM menu " & _
            " LEFT JOIN " & _
            " ( " & _
            "  SELECT idMenu,descripcion " & _
            "  FROM menu " & _
            "  WHERE LEN(idMenu) = 6 " & _
            " ) AS etapita ON etapita.idMenu=LEFT(menu.idMenu,6) " & _
            " WHERE menu.idMenu LIKE '0404%' " & _
            " AND menu.idMenu NOT IN ('0404') " & _
            " AND LEN(menu.idMenu)>6 " & _
            " ORDER BY menu.idMenu "
            Dim dt As New DataSet
            db.ExecuteQuery(dt, sqlQuery, CommandType.Text)
            Return dt
        End Function


    End Class
End Namespace
