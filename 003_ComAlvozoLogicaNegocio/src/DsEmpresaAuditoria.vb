Partial Public Class DsEmpresaAuditoria
    Partial Class TblEmpresaAuditoriaRow

    End Class

End Class
