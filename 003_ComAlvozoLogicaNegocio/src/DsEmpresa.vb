Partial Class DsEmpresa
End Class
