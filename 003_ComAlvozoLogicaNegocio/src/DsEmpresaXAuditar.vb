Partial Class DsEmpresaXAuditar
    Partial Public Class TblEmpresaXAuditarRow

    End Class

End Class
