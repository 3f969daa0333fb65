' Holds the values of one TDS row as an in-memory object, with one nullable backing field and one
' property per column and no logic beyond storing and returning them. Each property carries an
' AdDbColumnInfoAttribute that records its column's name, database type, size, nullability and key
' role, so the column metadata sits next to the value it describes. An instance is either built
' empty and filled property by property, or built in one call from all nine values. Nothing is
' validated or computed on the way in or out.
Option Strict On
Imports Pelravia.ApplicationBlocks.Data

Namespace Model
    Public Class d_TDS
#Region "					Constructors"

        ''' <summary>
        ''' Leaves every field as Nothing, so each property reads back as having no value until it
        ''' is assigned. Use this form when values arrive one column at a time.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies each argument straight into its backing field, in the order the properties are
        ''' declared. Because the setters are bypassed, a subclass that overrides a setter does not
        ''' see values supplied here. Any argument may be Nothing, including those whose columns the
        ''' attributes mark as not allowing nulls.
        ''' </summary>
        Public Sub New(ByVal tdsid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal fromdate As Nullable(Of Date), ByVal todate As Nullable(Of Date), ByVal totalinterest As Nullable(Of Decimal), ByVal totalsuminterest As Nullable(Of Decimal), ByVal tdsamount As Nullable(Of Decimal), ByVal previoustds As Nullable(Of Decimal), ByVal post As Nullable(Of Boolean))
            Me._TDSId = tdsid
            Me._AccountId = accountid
            Me._FromDate = fromdate
            Me._ToDate = todate
            Me._TotalInterest = totalinterest
            Me._TotalSumInterest = totalsuminterest
            Me._TDSAmount = tdsamount
            Me._PreviousTDS = previoustds
            Me._Post = post
        End Sub

#End Region

#Region "					Properties"

        ''' <summary>
        ''' Nothing in this field means no key has been assigned to this instance.
        ''' </summary>
        Private _TDSId As Nullable(Of Integer)

        ''' <summary>
        ''' The attribute marks this column as the primary key, an identity and read-only, so its
        ''' value comes from the database. The setter is still public and stores whatever it is
        ''' given without checks.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TDSId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TDSId() As Nullable(Of Integer)
            Get
                Return _TDSId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _TDSId = value
            End Set
        End Property

        Private _AccountId As Nullable(Of Integer)

        ''' <summary>
        ''' AccountId is recorded as a foreign key to the AccountId column of b_Account and as not
        ''' allowing nulls. The property type still accepts Nothing, so an instance can hold no
        ''' value here even though the column cannot.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As Nullable(Of Integer)
            Get
                Return _AccountId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _AccountId = value
            End Set
        End Property

        Private _FromDate As Nullable(Of Date)

        ''' <summary>
        ''' FromDate and ToDate map to SQL datetime columns with scale 3, which store time to
        ''' roughly a three-hundredth of a second and cannot hold a value as early as Date.MinValue.
        ''' Nothing in this class compares FromDate with ToDate.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property FromDate() As Nullable(Of Date)
            Get
                Return _FromDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                _FromDate = value
            End Set
        End Property

        Private _ToDate As Nullable(Of Date)

        ''' <summary>
        ''' ToDate has the same type, size and non-null marking as FromDate, and, like it, can hold
        ''' Nothing in memory.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ToDate() As Nullable(Of Date)
            Get
                Return _ToDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                _ToDate = value
            End Set
        End Property

        Private _TotalInterest As Nullable(Of Decimal)

        ''' <summary>
        ''' TotalInterest and the three amount columns after it map to SQL money, which keeps four
        ''' decimal places. A Decimal such as 1234.56789 set here has more fractional digits than
        ''' the column keeps, while the property itself holds the full value.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="TotalInterest", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property TotalInterest() As Nullable(Of Decimal)
            Get
                Return _TotalInterest
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _TotalInterest = value
            End Set
        End Property

        Private _TotalSumInterest As Nullable(Of Decimal)

        ''' <summary>
        ''' TotalSumInterest is a separate nullable money column from TotalInterest. The class
        ''' stores the two independently and derives neither from the other.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="TotalSumInterest", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property TotalSumInterest() As Nullable(Of Decimal)
            Get
                Return _TotalSumInterest
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _TotalSumInterest = value
            End Set
        End Property

        Private _TDSAmount As Nullable(Of Decimal)

        ''' <summary>
        ''' TDSAmount is stored exactly as given. Nothing here computes it from the interest totals
        ''' or from PreviousTDS.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="TDSAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property TDSAmount() As Nullable(Of Decimal)
            Get
                Return _TDSAmount
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _TDSAmount = value
            End Set
        End Property

        Private _PreviousTDS As Nullable(Of Decimal)

        ''' <summary>
        ''' PreviousTDS allows null in the database, like the other money columns, so Nothing here
        ''' means no value, which is distinct from an amount of zero.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="PreviousTDS", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property PreviousTDS() As Nullable(Of Decimal)
            Get
                Return _PreviousTDS
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _PreviousTDS = value
            End Set
        End Property

        ''' <summary>
        ''' Post is three-state in memory (True, False or Nothing). The bit column it describes is
        ''' marked non-nullable with no default, so only True or False can match it.
        ''' </summary>
        Private _Post As Nullable(Of Boolean)

        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="Post", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property Post() As Nullable(Of Boolean)
            Get
                Return _Post
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                _Post = value
            End Set
        End Property

#End Region

    End Class

End Namespace
