' Stand-in for Telerik Reporting: Telerik.Reporting.Processing (the report and chart instances that
' processing hands to NeedDataSource as sender).
Namespace Telerik.Reporting.Processing

    Public Class Report
        Friend Sub New(ByVal definicion As Telerik.Reporting.Report)
            Me.Definicion = definicion
        End Sub

        Friend ReadOnly Property Definicion As Telerik.Reporting.Report

        ''' <summary>DataTable, DataSet o DataView con las filas del reporte.</summary>
        Public Property DataSource As Object
        ''' <summary>Tabla del DataSet que se usa; vacío para la primera.</summary>
        Public Property DataMember As String = ""
        Public ReadOnly Property Parameters As New ParameterCollection()

        ''' <summary>Valor de un parámetro durante el procesamiento.</summary>
        Public Class ParameterValue
            Friend Sub New(ByVal name As String, ByVal value As Object)
                Me.Name = name
                Me.Value = value
            End Sub

            Public ReadOnly Property Name As String
            Public Property Value As Object

            Public Overrides Function ToString() As String
                Return Convert.ToString(Value, Globalization.CultureInfo.CurrentCulture)
            End Function
        End Class

        Public Class ParameterCollection
            Inherits ObjectModel.KeyedCollection(Of String, ParameterValue)

            Friend Sub New()
                MyBase.New(StringComparer.OrdinalIgnoreCase)
            End Sub

            Protected Overrides Function GetKeyForItem(ByVal item As ParameterValue) As String
                Return item.Name
            End Function

            Friend Sub Fijar(ByVal nombre As String, ByVal valor As Object)
                If Contains(nombre) Then
                    Me(nombre).Value = valor
                Else
                    Add(New ParameterValue(nombre, valor))
                End If
            End Sub
        End Class
    End Class

    Public Class Chart
        Friend Sub New(ByVal definicion As Telerik.Reporting.Chart, ByVal report As Report)
            Me.Definicion = definicion
            Me.Report = report
        End Sub

        Friend ReadOnly Property Definicion As Telerik.Reporting.Chart

        ''' <summary>El reporte procesado que contiene al gráfico.</summary>
        Public ReadOnly Property Report As Report
    End Class

End Namespace
