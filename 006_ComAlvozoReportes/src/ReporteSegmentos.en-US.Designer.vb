Partial Class ReporteSegmentos
End Class
