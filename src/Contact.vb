''' <summary>
''' Holds a contact's numeric ID and a relationship string as two read-write properties, each backed
''' by a private field with no validation or other logic.
''' </summary>
Public Class Contact
    Private icontactid As Long
    Private iRelationship As String
 
    Public Property ContactID() As Long
        Get
            Return icontactid

        End Get
        Set(ByVal value As Long)
            icontactid = value
        End Set
    End Property
    Public Property Relationship() As String
        Get
            Return iRelationship
        End Get
        Set(ByVal value As String)
            iRelationship = value
        End Set
    End Property

End Class
