' Holds one row of a per-category TDS setting: an identity key, a category code linked to b_Code,
' a ceiling amount, a rate and four audit columns. Each value lives in a nullable backing field
' behind an Overridable property, and an AdDbColumnInfoAttribute on that property gives the
' column's name, SQL type, size and key role. The class only stores values: it does not apply the
' rate to the ceiling, fill in the audit columns or check any range.
Option Strict On
Imports Pelravia.ApplicationBlocks.Data

Namespace Model
    Public Class d_TDSCategoryWiseSetting
#Region "					Constructors"

        ''' <summary>
        ''' Leaves all eight properties as Nothing, including the audit fields, which nothing in
        ''' this class fills in automatically.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigns the eight arguments directly to their backing fields in declaration order.
        ''' Overridden setters in a subclass therefore do not run for values supplied here, and any
        ''' argument may be Nothing.
        ''' </summary>
        Public Sub New(ByVal tdscategorywisesettingid As Nullable(Of Integer), ByVal categorycode As Nullable(Of Integer), ByVal ceilingamount As Nullable(Of Decimal), ByVal tdsrate As Nullable(Of Decimal), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
            Me._TDSCategoryWiseSettingId = tdscategorywisesettingid
            Me._CategoryCode = categorycode
            Me._CeilingAmount = ceilingamount
            Me._TDSRate = tdsrate
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region "					Properties"

        ''' <summary>
        ''' Nothing in this field means no key has been assigned to this instance.
        ''' </summary>
        Private _TDSCategoryWiseSettingId As Nullable(Of Integer)

        ''' <summary>
        ''' The attribute marks this column as an identity, primary key and read-only, so the
        ''' database produces its value. The public setter does not enforce that.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TDSCategoryWiseSettingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TDSCategoryWiseSettingId() As Nullable(Of Integer)
            Get
                Return _TDSCategoryWiseSettingId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _TDSCategoryWiseSettingId = value
            End Set
        End Property

        Private _CategoryCode As Nullable(Of Integer)

        ''' <summary>
        ''' CategoryCode refers to the CodeId column of b_Code rather than to a column of the same
        ''' name. Unlike AccountId in d_TDS, this foreign key allows nulls, so Nothing is a valid
        ''' stored value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CategoryCode", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CategoryCode() As Nullable(Of Integer)
            Get
                Return _CategoryCode
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CategoryCode = value
            End Set
        End Property

        Private _CeilingAmount As Nullable(Of Decimal)

        ''' <summary>
        ''' CeilingAmount is a money column kept to four decimal places. This class places no
        ''' relation between it and TDSRate.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="CeilingAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property CeilingAmount() As Nullable(Of Decimal)
            Get
                Return _CeilingAmount
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _CeilingAmount = value
            End Set
        End Property

        Private _TDSRate As Nullable(Of Decimal)

        ''' <summary>
        ''' TDSRate maps to numeric(4,2), which holds four digits with two after the point. Values
        ''' up to 99.99 fit, 12.5 is held as 12.50, and 100 or more exceeds the column's precision.
        ''' A rate with more decimals, such as 7.125, has more scale than the column keeps.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="TDSRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property TDSRate() As Nullable(Of Decimal)
            Get
                Return _TDSRate
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _TDSRate = value
            End Set
        End Property

        Private _CreatedBy As Nullable(Of Integer)

        ''' <summary>
        ''' CreatedBy is a plain int column. Unlike CategoryCode, its attribute records no foreign
        ''' key and names no table.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        Private _CreatedOn As Nullable(Of Date)

        ''' <summary>
        ''' CreatedOn and LastModifiedOn are datetime columns with scale 3. A Date with finer
        ''' sub-second detail than the column stores will not come back identical after a round
        ''' trip.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' LastModifiedBy and LastModifiedOn are set independently of CreatedBy and CreatedOn.
        ''' Nothing here updates them when another property changes.
        ''' </summary>
        Private _LastModifiedBy As Nullable(Of Integer)

        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        Private _LastModifiedOn As Nullable(Of Date)

        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                _LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class

End Namespace
