''' <summary>
''' One incident field as Incident keeps it: the user property's name, its type and its value.
''' </summary>
Public Class IncidentProperty

    Private mPropertyName As String
    Private mPropertyType As VariantType
    Private mPropertyValue As Object

    Public Property PropertyName() As String
        Get
            Return mPropertyName
        End Get
        Set(ByVal Value As String)
            mPropertyName = Value
        End Set
    End Property

    Public Property PropertyType() As VariantType
        Get
            Return mPropertyType
        End Get
        Set(ByVal Value As VariantType)
            mPropertyType = Value
        End Set
    End Property

    Public Property PropertyValue() As Object
        Get
            Return mPropertyValue
        End Get
        Set(ByVal Value As Object)
            mPropertyValue = Value
        End Set
    End Property

End Class
