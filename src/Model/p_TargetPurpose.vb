' Holds one target-purpose record in memory as ten nullable fields, each exposed through an
' overridable property. Each property carries an AdDbColumnInfoAttribute that describes the
' matching database column: its type, size, nullability and key or foreign-key role. Objects are
' filled either one property at a time through the setters or all at once through the ten-argument
' constructor, and nothing in the class reads or writes a database itself. Getters and setters
' only copy values in and out, so no rule stated in the attributes, such as AllowDbNull or
' ColumnSize, is checked when a value is assigned.
Imports Pelravia.Bank.ExceptionHandler
Imports System

Imports System.Data


Namespace Model
''' <summary>
''' No Equals override is declared, so two instances with identical field values still compare as
''' different objects under the default reference equality.
''' </summary>
Public Class p_TargetPurpose

#Region " Member Variables "
    ''' <summary>
    ''' Every field is either Nullable or a String, so a record can exist before its values are
    ''' known; after the parameterless constructor, all nine nullable fields have HasValue False and
    ''' Remarks is Nothing.
    ''' </summary>
    Dim _TargetPurposeId As System.Nullable(Of System.Int32)
    Dim _TargetMarketId As System.Nullable(Of System.Int32)
    Dim _CreditPurposeTypeId As System.Nullable(Of System.Int32)
    ''' <summary>
    ''' Amount is held as Decimal but described as a SQL money column, which keeps four decimal
    ''' places; a value such as 12.34567 set here keeps all five digits in this object, though the
    ''' column has room for only four.
    ''' </summary>
    Dim _Amount As System.Nullable(Of System.Decimal)
    Dim _Remarks As System.String
    Dim _Status As System.Nullable(Of System.Int32)
    Dim _CreatedBy As System.Nullable(Of System.Int32)
    Dim _CreatedOn As System.Nullable(Of System.DateTime)
    Dim _LastModifiedBy As System.Nullable(Of System.Int32)
    Dim _LastModifiedOn As System.Nullable(Of System.DateTime)

#End Region
#Region " Constructors "

    ''' <summary>
    ''' Leaves every field unset, which suits code that creates the object first and then fills it
    ''' one property at a time.
    ''' </summary>
    Public Sub New()

    End Sub


    ''' <summary>
    ''' Assigns the ten arguments to the fields strictly by position. Seven of them share the type
    ''' Nullable(Of Int32), so swapping, say, status and createdby still compiles and stores each
    ''' value in the other's field. Any argument may be Nothing.
    ''' </summary>
    Public Sub New(ByVal targetpurposeid As System.Nullable(Of System.Int32), ByVal targetmarketid As System.Nullable(Of System.Int32), ByVal creditpurposetypeid As System.Nullable(Of System.Int32), ByVal amount As System.Nullable(Of System.Decimal), ByVal remarks As System.String, ByVal status As System.Nullable(Of System.Int32), ByVal createdby As System.Nullable(Of System.Int32), ByVal createdon As System.Nullable(Of System.DateTime), ByVal lastmodifiedby As System.Nullable(Of System.Int32), ByVal lastmodifiedon As System.Nullable(Of System.DateTime))
        _TargetPurposeId = targetpurposeid
        _TargetMarketId = targetmarketid
        _CreditPurposeTypeId = creditpurposetypeid
        _Amount = amount
        _Remarks = remarks
        _Status = status
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub


#End Region

#Region " Public Properties "

    ''' <summary>
    ''' The attribute marks this column as an identity, auto-increment, read-only primary key, yet
    ''' the setter below is public and accepts any value, including Nothing; the attribute only
    ''' records these facts about the column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TargetPurposeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TargetPurposeId() As System.Nullable(Of System.Int32)
        Get
            Return _TargetPurposeId
        End Get
        Set(ByVal value As System.Nullable(Of System.Int32))
            _TargetPurposeId = value
        End Set
    End Property

    ''' <summary>
    ''' Described as a foreign key to the TargetMarketId column of p_TargetMarket with AllowDbNull
    ''' False; the property itself checks neither that the id exists nor that a value is present.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TargetMarketId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TargetMarketId", FkTableName:="p_TargetMarket", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TargetMarketId() As System.Nullable(Of System.Int32)
        Get
            Return _TargetMarketId
        End Get
        Set(ByVal value As System.Nullable(Of System.Int32))
            _TargetMarketId = value
        End Set
    End Property

    ''' <summary>
    ''' Refers to p_CreditPurposeType.CreditPurposeTypeId in the same way TargetMarketId refers to
    ''' p_TargetMarket, and likewise nothing is checked when a value is assigned.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreditPurposeTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CreditPurposeTypeId", FkTableName:="p_CreditPurposeType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreditPurposeTypeId() As System.Nullable(Of System.Int32)
        Get
            Return _CreditPurposeTypeId
        End Get
        Set(ByVal value As System.Nullable(Of System.Int32))
            _CreditPurposeTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' The attribute pairs DbType.Decimal with SqlMoney and precision 19, while the setter accepts
    ''' negative amounts and Nothing alike.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
    Public Overridable Property Amount() As System.Nullable(Of System.Decimal)
        Get
            Return _Amount
        End Get
        Set(ByVal value As System.Nullable(Of System.Decimal))
            _Amount = value
        End Set
    End Property

    ''' <summary>
    ''' The only nullable string column, described as varchar with size 255; a longer string is
    ''' stored here unchanged, because the setter neither trims nor measures it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As System.String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As System.String)
            _Remarks = value
        End Set
    End Property

    ''' <summary>
    ''' Status is a plain Int32 with no foreign key or default recorded, so this class gives no
    ''' meaning to its values.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Status() As System.Nullable(Of System.Int32)
        Get
            Return _Status
        End Get
        Set(ByVal value As System.Nullable(Of System.Int32))
            _Status = value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy and LastModifiedBy are plain integers with AllowDbNull True and no foreign key
    ''' recorded, unlike TargetMarketId and CreditPurposeTypeId.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of System.Int32)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of System.Int32))
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' The only column here with HasDefaultValue True. That flag exists only in the attribute, so
    ''' the property still returns Nothing until a value is set.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of System.DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of System.DateTime))
            _CreatedOn = value
        End Set
    End Property

    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of System.Int32)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of System.Int32))
            _LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Shares CreatedOn's datetime description of precision 23 and scale 3 but records no default.
    ''' Neither timestamp is filled in automatically when other properties change.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of System.DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of System.DateTime))
            _LastModifiedOn = value
        End Set
    End Property

#End Region

End Class
End Namespace
