Namespace Model
    ''' <summary>
    ''' Base of the entity classes. It adds no public property, so an entity's public properties stay
    ''' exactly its table's columns (the Dalcs' ToListOfObjects and ToDataTable rely on that).
    ''' </summary>
    Public MustInherit Class AdEntity
    End Class
End Namespace
