' Holds one pay-document row linked to an LC claim, as an AdEntity whose seven private fields are
' exposed through overridable properties. Each property carries an AdDbColumnInfo attribute that
' describes its column: name, type, size, nullability and key role. An object is filled either by
' the empty constructor followed by the setters, or all at once by the seven-argument constructor.
' No member checks or changes values, so each getter returns exactly what was last stored.
Imports AdDataAccessComponent

Namespace Model

Public Class LCClaimPayDocDetail
	Inherits AdEntity

	''' <summary>
	''' Each field is Nothing until it is assigned. Being nullable, a field can hold no value in
	''' memory even where its column attribute says AllowDbNull False.
	''' </summary>
	Private _LCClaimPayDocDetailId As Nullable(Of Integer)
	Private _LCClaimId As Nullable(Of Integer)
	Private _PayDocument As String
	Private _CreatedBy As Nullable(Of Integer)
	Private _CreatedOn As Nullable(Of DateTime)
	Private _LastModifiedBy As Nullable(Of Integer)
	Private _LastModifiedOn As Nullable(Of DateTime)

    ''' <summary>
    ''' Leaves every field Nothing, so callers set the properties afterwards.
    ''' </summary>
    Public Sub New()
    End Sub
	
    ''' <summary>
    ''' Arguments are positional and several share a type. Swapping createdby with lastmodifiedby
    ''' (both Integer?) or createdon with lastmodifiedon (both DateTime?) still compiles, and the
    ''' values land in the wrong fields.
    ''' </summary>
    Public Sub New(ByVal lcclaimpaydocdetailid As Nullable(Of Integer), ByVal lcclaimid As Nullable(Of Integer), ByVal paydocument As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        _LCClaimPayDocDetailId = lcclaimpaydocdetailid
        _LCClaimId = lcclaimid
        _PayDocument = paydocument
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub


    ''' <summary>
    ''' The metadata marks this column as primary key, identity, auto-increment and read-only, with
    ''' nulls not allowed, while IsKey stays False. The setter still accepts any value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCClaimPayDocDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LCClaimPayDocDetailId() As Nullable(Of Integer)
        Get
            Return _LCClaimPayDocDetailId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _LCClaimPayDocDetailId = value
        End Set
    End Property
 
    ''' <summary>
    ''' The metadata marks this column as a foreign key to LCClaimId in table LCClaim. The setter
    ''' does not check that such a claim exists. As on every attribute here, ColumnOrdinal is 0, so
    ''' the ordinal does not tell the columns apart.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCClaimId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LCClaimId", FkTableName:="LCClaim", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LCClaimId() As Nullable(Of Integer)
        Get
            Return _LCClaimId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _LCClaimId = value
        End Set
    End Property
 
    ''' <summary>
    ''' The metadata declares a varchar column of size 250 that does not allow nulls. The setter
    ''' takes Nothing or a string of any length, so a 300-character value is kept unchanged in
    ''' memory.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="PayDocument", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
    Public Overridable Property PayDocument() As String
        Get
            Return _PayDocument
        End Get
        Set(ByVal Value As String)
            _PayDocument = value
        End Set
    End Property
 
    ''' <summary>
    ''' CreatedBy and CreatedOn are declared as not allowing nulls, while LastModifiedBy and
    ''' LastModifiedOn allow them. A row can therefore record its creation without ever recording a
    ''' modification.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreatedBy = value
        End Set
    End Property
 
    ''' <summary>
    ''' The datetime metadata gives size 8, NumericPrecision 23 and NumericScale 3. LastModifiedOn
    ''' below repeats these values.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _CreatedOn = value
        End Set
    End Property
 
    ''' <summary>
    ''' AllowDbNull is True here, so Nothing is a valid state for a row that has never been
    ''' modified.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _LastModifiedBy = value
        End Set
    End Property
 
    ''' <summary>
    ''' Like every property in this class, this one is Overridable, so a subclass may replace the
    ''' plain get and set.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = value
        End Set
    End Property
 
	 End Class
	
End Namespace
