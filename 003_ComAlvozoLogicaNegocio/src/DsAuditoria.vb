Partial Class DsAuditoria

    Partial Class TblAuditoriaDataTable

    End Class

End Class
