Namespace Model
    ''' <summary>
    ''' Describes the table column behind an entity property, as the database's schema reports it.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public NotInheritable Class AdDbColumnInfoAttribute
        Inherits Attribute

        Public Property DbType As DbType
        Public Property ColumnDescription As String
        Public Property ColumnName As String
        Public Property ColumnOrdinal As Integer
        Public Property ColumnSize As Integer
        Public Property IsUnique As Boolean
        Public Property IsKey As Boolean
        Public Property AllowDbNull As Boolean
        Public Property IsIdentity As Boolean
        Public Property IsAutoIncrement As Boolean
        Public Property DataTypeName As String
        Public Property DataType As Type
        Public Property IsPrimaryKey As Boolean
        Public Property HasDefaultValue As Boolean
        Public Property DefaultValue As Object
        Public Property IsReadOnly As Boolean
        Public Property IsForeignKey As Boolean
        Public Property FkColumnName As String
        Public Property FkTableName As String
        Public Property NumericPrecision As Integer
        Public Property NumericScale As Integer
        Public Property ProviderSpecificDataType As Type
        Public Property CoreDbType As String

        Public Sub New()
        End Sub

        Public Sub New(columnName As String)
            Me.ColumnName = columnName
        End Sub

        Public Sub New(dbType As DbType, columnDescription As String)
            Me.DbType = dbType
            Me.ColumnDescription = columnDescription
        End Sub

        ''' <summary>The fullest form: every property, in the order of their declarations. The shorter
        ''' positional forms below pass what they hold on to it.</summary>
        Public Sub New(dbType As DbType, columnDescription As String, columnName As String, columnOrdinal As Integer, columnSize As Integer, isUnique As Boolean,
                       isKey As Boolean, allowDbNull As Boolean, isIdentity As Boolean, isAutoIncrement As Boolean, dataTypeName As String, dataType As Type,
                       isPrimaryKey As Boolean, hasDefaultValue As Boolean, defaultValue As Object, isReadOnly As Boolean, isForeignKey As Boolean, fkColumnName As String,
                       fkTableName As String, numericPrecision As Integer, numericScale As Integer, providerSpecificDataType As Type, coreDbType As String)
            Me.DbType = dbType
            Me.ColumnDescription = columnDescription
            Me.ColumnName = columnName
            Me.ColumnOrdinal = columnOrdinal
            Me.ColumnSize = columnSize
            Me.IsUnique = isUnique
            Me.IsKey = isKey
            Me.AllowDbNull = allowDbNull
            Me.IsIdentity = isIdentity
            Me.IsAutoIncrement = isAutoIncrement
            Me.DataTypeName = dataTypeName
            Me.DataType = dataType
            Me.IsPrimaryKey = isPrimaryKey
            Me.HasDefaultValue = hasDefaultValue
            Me.DefaultValue = defaultValue
            Me.IsReadOnly = isReadOnly
            Me.IsForeignKey = isForeignKey
            Me.FkColumnName = fkColumnName
            Me.FkTableName = fkTableName
            Me.NumericPrecision = numericPrecision
            Me.NumericScale = numericScale
            Me.ProviderSpecificDataType = providerSpecificDataType
            Me.CoreDbType = coreDbType
        End Sub

        ''' <summary>The fullest form without DataTypeName.</summary>
        Public Sub New(dbType As DbType, columnDescription As String, columnName As String, columnOrdinal As Integer, columnSize As Integer, isUnique As Boolean,
                       isKey As Boolean, allowDbNull As Boolean, isIdentity As Boolean, isAutoIncrement As Boolean, dataType As Type, isPrimaryKey As Boolean,
                       hasDefaultValue As Boolean, defaultValue As Object, isReadOnly As Boolean, isForeignKey As Boolean, fkColumnName As String, fkTableName As String,
                       numericPrecision As Integer, numericScale As Integer, providerSpecificDataType As Type, coreDbType As String)
            Me.New(dbType, columnDescription, columnName, columnOrdinal, columnSize, isUnique, isKey, allowDbNull, isIdentity, isAutoIncrement, Nothing, dataType,
                   isPrimaryKey, hasDefaultValue, defaultValue, isReadOnly, isForeignKey, fkColumnName, fkTableName, numericPrecision, numericScale, providerSpecificDataType, coreDbType)
        End Sub

        ''' <summary>The column's name first; CoreDbType is given by name.</summary>
        Public Sub New(columnName As String, columnOrdinal As Integer, dbType As DbType, columnSize As Integer, isUnique As Boolean, allowDbNull As Boolean,
                       isKey As Boolean, isIdentity As Boolean, isAutoIncrement As Boolean, dataType As Type, isPrimaryKey As Boolean, hasDefaultValue As Boolean,
                       defaultValue As Object, isReadOnly As Boolean, isForeignKey As Boolean, fkColumnName As String, fkTableName As String, numericPrecision As Integer,
                       numericScale As Integer, providerSpecificDataType As Type)
            Me.New(dbType, "", columnName, columnOrdinal, columnSize, isUnique, isKey, allowDbNull, isIdentity, isAutoIncrement, Nothing, dataType,
                   isPrimaryKey, hasDefaultValue, defaultValue, isReadOnly, isForeignKey, fkColumnName, fkTableName, numericPrecision, numericScale, providerSpecificDataType, Nothing)
        End Sub

        ''' <summary>No description, ordinal or size.</summary>
        Public Sub New(dbType As DbType, columnName As String, isKey As Boolean, isUnique As Boolean, allowDbNull As Boolean, isIdentity As Boolean,
                       isAutoIncrement As Boolean, isPrimaryKey As Boolean, dataType As Type, hasDefaultValue As Boolean, defaultValue As Object, isReadOnly As Boolean,
                       isForeignKey As Boolean, fkColumnName As String, fkTableName As String, numericPrecision As Integer, numericScale As Integer,
                       providerSpecificDataType As Type, coreDbType As String)
            Me.New(dbType, "", columnName, 0, 0, isUnique, isKey, allowDbNull, isIdentity, isAutoIncrement, Nothing, dataType,
                   isPrimaryKey, hasDefaultValue, defaultValue, isReadOnly, isForeignKey, fkColumnName, fkTableName, numericPrecision, numericScale, providerSpecificDataType, coreDbType)
        End Sub

        ''' <summary>No data type, default or primary key; the foreign key last.</summary>
        Public Sub New(dbType As DbType, columnDescription As String, columnName As String, columnOrdinal As Integer, columnSize As Integer, isUnique As Boolean,
                       isKey As Boolean, allowDbNull As Boolean, isIdentity As Boolean, isAutoIncrement As Boolean, isReadOnly As Boolean, numericPrecision As Integer,
                       numericScale As Integer, providerSpecificDataType As Type, coreDbType As String, Optional hasDefaultValue As Boolean = False,
                       Optional isForeignKey As Boolean = False, Optional fkColumnName As String = Nothing, Optional fkTableName As String = Nothing)
            Me.New(dbType, columnDescription, columnName, columnOrdinal, columnSize, isUnique, isKey, allowDbNull, isIdentity, isAutoIncrement, Nothing, Nothing,
                   False, hasDefaultValue, Nothing, isReadOnly, isForeignKey, fkColumnName, fkTableName, numericPrecision, numericScale, providerSpecificDataType, coreDbType)
        End Sub
    End Class
End Namespace
