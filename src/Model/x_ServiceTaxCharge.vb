' Holds one service tax charge record in memory: a rate, the date it applies from, an identity key
' and four audit fields. Each value is kept in a Nullable field behind an Overridable property.
' Each property carries an AdDbColumnInfoAttribute describing its column's name, database type,
' size, precision, key role and nullability, for any code that reflects over the type; the class
' itself never reads this metadata. An object is either built empty and filled through the
' setters, or filled at once through the seven-argument constructor, and no member checks or
' derives a value.
Imports System.Data.SqlTypes
Imports AdDbDao = Pelravia.AdDataAccessComponent

Namespace Model

    Public Class x_ServiceTaxCharge

        ''' <summary>
        ''' Every field is Nullable, so Nothing can stand for a value not yet set, even where the
        ''' column metadata below declares the column as not allowing nulls.
        ''' </summary>
        Private _ServiceTaxChargeId As Nullable(Of Integer)
        Private _WithEffectFrom As Nullable(Of DateTime)
        Private _Charge As Nullable(Of Decimal)
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' Leaves every field as Nothing, so each value must come later through the property
        ''' setters.
        ''' </summary>
        Sub New()
        End Sub

        ''' <summary>
        ''' Copies each argument straight into its field with no checks. Callers must pass values in
        ''' this exact order: id, effective date, charge, created by, created on, modified by,
        ''' modified on. Nothing passed for any argument is stored as Nothing.
        ''' </summary>
        Sub New(ByVal servicetaxchargeid As Nullable(Of Integer), ByVal witheffectfrom As Nullable(Of DateTime), ByVal charge As Nullable(Of Decimal), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            _ServiceTaxChargeId = servicetaxchargeid
            _WithEffectFrom = witheffectfrom
            _Charge = charge
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' The metadata marks this column as an identity, auto-increment, read-only primary key.
        ''' The Nullable type lets an object that has no database-assigned id yet hold Nothing here,
        ''' and the setter still accepts any value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="Id of service tax charge", ColumnName:="ServiceTaxChargeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ServiceTaxChargeId() As Nullable(Of Integer)
            Get
                Return _ServiceTaxChargeId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ServiceTaxChargeId = value
            End Set
        End Property

        ''' <summary>
        ''' The metadata declares this column non-nullable, although the property itself accepts
        ''' Nothing. The SQL datetime type is 8 bytes, with precision 23 and scale 3, so its
        ''' fractional seconds are carried to three digits.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="effective date of service tax charge", ColumnName:="WithEffectFrom", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property WithEffectFrom() As Nullable(Of DateTime)
            Get
                Return _WithEffectFrom
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _WithEffectFrom = value
            End Set
        End Property

        ''' <summary>
        ''' A SQL numeric with precision 4 and scale 2 holds at most two digits before the decimal
        ''' point and two after. For example, 12.36 fits, but 100.00 would need precision 5. The
        ''' property does no rounding or range check of its own, so an out-of-range value is stored
        ''' here unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="Service tax charge percentage", ColumnName:="Charge", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property Charge() As Nullable(Of Decimal)
            Get
                Return _Charge
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _Charge = value
            End Set
        End Property

        ''' <summary>
        ''' This audit column and the three that follow are the only ones whose metadata allows
        ''' database nulls, and none has a default value declared.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this class sets or updates this value automatically. Whoever changes the
        ''' record must assign it, together with LastModifiedBy, through the setters.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

    End Class

End Namespace
