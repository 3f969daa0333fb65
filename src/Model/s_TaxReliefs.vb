' Holds one tax relief row in memory, with one nullable field per column so an unset value stays
' distinct from zero. Each public property is tagged with an attribute that records its column
' name, database type, nullability and key or foreign-key role. Values arrive either through the
' eight-argument constructor or through the property setters, and both paths write the same
' private fields. The class does not check its values, so the flags in the attributes are only
' described here, not enforced.
Imports Pelravia.Bank.Model

Namespace Model
Public Class s_TaxReliefs

#Region " Class Member Declarations "
    ''' <summary>
    ''' Every field is Nullable, so after the parameterless constructor each one reads as Nothing
    ''' rather than 0 until it is assigned.
    ''' </summary>
    Private _TaxReliefId, _AllowanceDeductionId, _Condition, _CreatedBy, _LastModifyBy As System.Nullable(Of Integer)
    Private _Percentage As System.Nullable(Of Decimal)
    Private _CreatedOn, _LastModifiedOn As System.Nullable(Of Date)
#End Region
    ''' <summary>
    ''' Leaves every field at Nothing, so callers can build an instance and fill it property by
    ''' property.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The argument order is not the field order: percentage comes before condition, and createdon
    ''' sits between createdby and lastmodifyby. Condition, createdby and lastmodifyby are all
    ''' Integer?, so passing them in the wrong order still compiles and silently stores values in
    ''' the wrong fields.
    ''' </summary>
    Public Sub New(ByVal taxreliefid As System.Nullable(Of Integer), ByVal allowancedeductionid As System.Nullable(Of Integer), ByVal percentage As System.Nullable(Of Decimal), ByVal condition As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifyby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
        ' Chains to the parameterless constructor first, so any setup added there also runs on
        ' this path before the fields are assigned.
        Me.New()
        Me._TaxReliefId = taxreliefid
        Me._AllowanceDeductionId = allowancedeductionid
        Me._Percentage = percentage
        Me._Condition = condition
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifyBy = lastmodifyby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

#Region " Class Property Declarations "
    ''' <summary>
    ''' The metadata flags this column as the primary key, identity, auto-increment and read-only,
    ''' yet the setter below accepts any value. A new, unsaved instance can therefore carry Nothing
    ''' or a value it was given by hand. Properties are Overridable, so a derived class may change
    ''' how this value is read or stored.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TaxReliefId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property [TaxReliefId]() As System.Nullable(Of Integer)
        Get
            Return Me._TaxReliefId
        End Get

        Set(ByVal Value As System.Nullable(Of Integer))
            _TaxReliefId = Value
        End Set
    End Property
    ''' <summary>
    ''' Metadata marks this as a foreign key to the AllowanceDeductionID column of
    ''' s_AllowanceDeduction; the referenced column name differs only in letter case from this
    ''' property name. The column disallows database nulls, but the property still holds Nothing
    ''' until it is set.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AllowanceDeductionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AllowanceDeductionID", FkTableName:="s_AllowanceDeduction", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property [AllowanceDeductionId]() As System.Nullable(Of Integer)
        Get
            Return Me._AllowanceDeductionId
        End Get

        Set(ByVal Value As System.Nullable(Of Integer))
            _AllowanceDeductionId = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored as Decimal with NumericPrecision 18 and NumericScale 0 in the metadata. The getter
    ''' and setter pass the value through unchanged, with no rounding or range check.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Percentage", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="decimal")>
    Public Overridable Property [Percentage]() As System.Nullable(Of Decimal)
        Get
            Return Me._Percentage
        End Get

        Set(ByVal Value As System.Nullable(Of Decimal))
            _Percentage = Value
        End Set
    End Property
    ''' <summary>
    ''' An Integer column that the metadata marks as non-nullable. The property stores whatever
    ''' integer it is given and does not check it against any range or set of values.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Condition", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property [Condition]() As System.Nullable(Of Integer)
        Get
            Return Me._Condition
        End Get

        Set(ByVal Value As System.Nullable(Of Integer))
            _Condition = Value
        End Set
    End Property
    ''' <summary>
    ''' The audit columns CreatedBy, CreatedOn, LastModifyBy and LastModifiedOn are the only columns
    ''' whose metadata has AllowDbNull set to True, so for these a Nothing value matches what the
    ''' column allows.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property [CreatedBy]() As System.Nullable(Of Integer)
        Get
            Return Me._CreatedBy
        End Get

        Set(ByVal Value As System.Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' A datetime column whose provider type is SqlDateTime. The Date value is held as given, with
    ''' no conversion or range check in this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property [CreatedOn]() As System.Nullable(Of Date)
        Get
            Return Me._CreatedOn
        End Get

        Set(ByVal Value As System.Nullable(Of Date))
            _CreatedOn = Value
        End Set
    End Property
    ''' <summary>
    ''' The metadata column name keeps the property's exact spelling, LastModifyBy, unlike the
    ''' LastModifiedOn column that follows, so both names must be used as they stand.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property [LastModifyBy]() As System.Nullable(Of Integer)
        Get
            Return Me._LastModifyBy
        End Get

        Set(ByVal Value As System.Nullable(Of Integer))
            _LastModifyBy = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter records whatever Date it is given; nothing in this class updates it on change, so
    ''' callers must assign it along with LastModifyBy.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property [LastModifiedOn]() As System.Nullable(Of Date)
        Get
            Return Me._LastModifiedOn
        End Get

        Set(ByVal Value As System.Nullable(Of Date))
            _LastModifiedOn = Value
        End Set
    End Property
#End Region


End Class
End Namespace
