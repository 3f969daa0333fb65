Imports System.Xml.Serialization
Imports System.Data

Namespace Model

    ''' <summary>
    ''' The row object of table [x_TransactionDescriptionLogic].
    ''' </summary>
    ''' <remarks>
    ''' Modify following code for creating model classes for different presentation layer.
    ''' </remarks>
    Public Class x_TransactionDescriptionLogic
        ''' <summary>
        ''' The metadata marks this column as identity, auto-increment, read-only primary key, so
        ''' the database supplies the value. It is nullable so a new, unsaved row can exist without
        ''' one.
        ''' </summary>
        Private _TransactionDescriptionLogicId As System.Int32?
        ''' <summary>
        ''' The type code for column TransactionDescriptionLogicId.
        ''' 
        ''' Database Metadata::
        ''' 
        ''' </summary>
        ''' <remarks>
        ''' This type code is based True and may cause problem if not accurate.
        ''' </remarks>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TransactionDescriptionLogicId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionDescriptionLogicId() As System.Int32?
            Get
                Return _TransactionDescriptionLogicId
            End Get
            Set(ByVal value As System.Int32?)
                _TransactionDescriptionLogicId = value
            End Set
        End Property

        ''' <summary>
        ''' The column is NOT NULL and must match TransactionDescriptionId in
        ''' x_TransactionDescription. The nullable type and the setter enforce neither rule, so a
        ''' violation only surfaces at the database.
        ''' </summary>
        Private _TransactionDescriptionId As System.Int32?
        ''' <summary>
        ''' The type code for column TransactionDescriptionId.
        ''' 
        ''' Database Metadata::
        ''' 
        ''' </summary>
        ''' <remarks>
        ''' This type code is based True and may cause problem if not accurate.
        ''' </remarks>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TransactionDescriptionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TransactionDescriptionId", FkTableName:="x_TransactionDescription", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionDescriptionId() As System.Int32?
            Get
                Return _TransactionDescriptionId
            End Get
            Set(ByVal value As System.Int32?)
                _TransactionDescriptionId = value
            End Set
        End Property

        ''' <summary>
        ''' Maps to varchar(50), which allows NULL. The setter does not check length, so a value
        ''' over 50 characters passes here and fails or is cut only at the database. Being varchar
        ''' rather than nvarchar, characters outside the database code page may not survive storage.
        ''' </summary>
        Private _DescriptionType As String
        ''' <summary>
        ''' The type code for column DescriptionType.
        ''' 
        ''' Database Metadata::
        ''' 
        ''' </summary>
        ''' <remarks>
        ''' This type code is based True and may cause problem if not accurate.
        ''' </remarks>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="DescriptionType", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property DescriptionType() As String
            Get
                Return _DescriptionType
            End Get
            Set(ByVal value As String)
                _DescriptionType = value
            End Set
        End Property

        ''' <summary>
        ''' Plain int with no foreign key in the metadata, so nothing here checks that the value
        ''' refers to an existing user.
        ''' </summary>
        Private _CreatedBy As System.Int32?
        ''' <summary>
        ''' The type code for column CreatedBy.
        ''' 
        ''' Database Metadata::
        ''' 
        ''' </summary>
        ''' <remarks>
        ''' This type code is based True and may cause problem if not accurate.
        ''' </remarks>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Int32?
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Int32?)
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' SQL Server datetime has a narrower range than .NET DateTime, so DateTime.MinValue cannot
        ''' be stored, and stored times are rounded to steps of about 3.33 ms (1/300 s).
        ''' </summary>
        Private _CreatedOn As System.DateTime?
        ''' <summary>
        ''' The type code for column CreatedOn.
        ''' 
        ''' Database Metadata::
        ''' 
        ''' </summary>
        ''' <remarks>
        ''' This type code is based True and may cause problem if not accurate.
        ''' </remarks>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.DateTime?
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.DateTime?)
                _CreatedOn = value
            End Set
        End Property

        Private _LastModifiedBy As System.Int32?
        ''' <summary>
        ''' The type code for column LastModifiedBy.
        ''' 
        ''' Database Metadata::
        ''' 
        ''' </summary>
        ''' <remarks>
        ''' This type code is based True and may cause problem if not accurate.
        ''' </remarks>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Int32?
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Int32?)
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Same datetime range and rounding rules as CreatedOn; Nothing is stored as NULL because
        ''' the column allows it.
        ''' </summary>
        Private _LastModifiedOn As System.DateTime?
        ''' <summary>
        ''' The type code for column LastModifiedOn.
        ''' 
        ''' Database Metadata::
        ''' 
        ''' </summary>
        ''' <remarks>
        ''' This type code is based True and may cause problem if not accurate.
        ''' </remarks>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.DateTime?
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.DateTime?)
                _LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Leaves every field Nothing. A public parameterless constructor is what XmlSerializer
        ''' requires, so it should stay if instances are serialized.
        ''' </summary>
        Public Sub New()
        End Sub


        ''' <summary>
        ''' Assigns the backing fields directly, so overrides of the Overridable setters in a
        ''' derived class do not run here. Arguments follow the declaration order of the properties;
        ''' every one may be Nothing.
        ''' </summary>
        Public Sub New(ByVal transactiondescriptionlogicid As System.Int32?, ByVal transactiondescriptionid As System.Int32?, ByVal descriptiontype As String, ByVal createdby As System.Int32?, ByVal createdon As System.DateTime?, ByVal lastmodifiedby As System.Int32?, ByVal lastmodifiedon As System.DateTime?)
            _TransactionDescriptionLogicId = transactiondescriptionlogicid
            _TransactionDescriptionId = transactiondescriptionid
            _DescriptionType = descriptiontype
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub


    End Class

End Namespace
