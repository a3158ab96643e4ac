''' <summary>
''' The program's data set: its tables, keys and relations come from DAS5DatabaseDataSet.xsd, embedded in the exe.
''' </summary>
<System.ComponentModel.DesignerCategory("code")>
Public Class DAS5DatabaseDataSet
    Inherits DataSet

    Public Sub New()
        Using s = GetType(DAS5DatabaseDataSet).Assembly.GetManifestResourceStream("DAS51.DAS5DatabaseDataSet.xsd")
            ReadXmlSchema(s)
        End Using
    End Sub

    Public ReadOnly Property Kunden As DataTable
        Get
            Return Tables("Kunden")
        End Get
    End Property

    Public ReadOnly Property Messorte As DataTable
        Get
            Return Tables("Messorte")
        End Get
    End Property

    Public ReadOnly Property Messungen As DataTable
        Get
            Return Tables("Messungen")
        End Get
    End Property

    Public ReadOnly Property Messdaten As DataTable
        Get
            Return Tables("Messdaten")
        End Get
    End Property
End Class
