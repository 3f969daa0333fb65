' Holds the fourteen values of one x_stationaryCharges record as a plain data object with no
' behaviour of its own. Each private nullable field is exposed through an overridable property
' whose getter and setter only read and write that field, with no validation or conversion. Values
' arrive either through the parameterless constructor followed by property assignments, or through
' the full constructor, which copies each argument into its field in declaration order. Each
' property carries an AdDbColumnInfoAttribute describing its database column: type, size,
' nullability, key, foreign-key link and default. Code that reads these attributes by reflection
' can use them to map the object to and from the table, and instances share no state.
Imports Microsoft.VisualBasic
Namespace Model
#Region " x_stationaryCharges "

'<summary>
'This object represents the properties and methods of a x_stationaryCharges.
'</summary>
Public Class x_stationaryCharges
    
    ''' <summary>
    ''' Nullable so that an object not yet stored can hold no key at all. The attribute marks the
    ''' column as identity, auto-increment, read-only and primary key, which means the database
    ''' supplies the value rather than the caller.
    ''' </summary>
    Private _StationaryChargesId As Nullable(Of Integer)
    Private _AccountHeadId As Nullable(Of Integer)
    Private _AccountId As Nullable(Of Integer)
    ''' <summary>
    ''' The three dates are held as System.DateTime, whose range is wider than the SqlDateTime named
    ''' in their attributes. Nothing in this class limits the value to the narrower range.
    ''' </summary>
    Private _CalculationDate As Nullable(Of System.DateTime)
    Private _FromDate As Nullable(Of System.DateTime)
    Private _ToDate As Nullable(Of System.DateTime)
    ''' <summary>
    ''' A Nothing here stays Nothing in the object. The column default of 0 recorded in the
    ''' attribute is metadata only and is never applied by this class.
    ''' </summary>
    Private _ChargesAmount As Nullable(Of Decimal)
    Private _doPostInterest As Nullable(Of Boolean)
    Private _PostedFlag As Nullable(Of Boolean)
    ''' <summary>
    ''' Plain String rather than Nullable, because a reference type can already be Nothing. The
    ''' attribute gives a varchar of size 255, but no length is checked when the value is set.
    ''' </summary>
    Private _Remarks As String
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of System.DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of System.DateTime)
    
    '<summary>
    'This constructor is used to instantiate a new x_stationaryCharges object.
    '</summary>
    Public Sub New()
        ' Calls the Object constructor only, so every field starts as Nothing. For example, a
        ' fresh object reports StationaryChargesId.HasValue as False until a value is assigned.
        MyBase.New()
    End Sub
    
    '<summary>
    'This constructor is used to instantiate a new x_stationaryCharges object.
    '</summary>
    Public Sub New(ByVal stationarychargesid As Nullable(Of Integer), ByVal accountheadid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal calculationdate As Nullable(Of System.DateTime), ByVal fromdate As Nullable(Of System.DateTime), ByVal todate As Nullable(Of System.DateTime), ByVal chargesamount As Nullable(Of Decimal), ByVal dopostinterest As Nullable(Of Boolean), ByVal postedflag As Nullable(Of Boolean), ByVal remarks As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of System.DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of System.DateTime))
        ' Arguments are matched by position, so callers must pass all fourteen values in field
        ' order. Swapping two of the same type, such as fromdate and todate, still compiles and
        ' silently stores them in the wrong fields.
        MyBase.New
        
        ' Each argument is stored as given, including Nothing, with no defaulting, trimming or
        ' range check.
        Me._StationaryChargesId = stationarychargesid
        Me._AccountHeadId = accountheadid
        Me._AccountId = accountid
        Me._CalculationDate = calculationdate
        Me._FromDate = fromdate
        Me._ToDate = todate
        Me._ChargesAmount = chargesamount
        Me._doPostInterest = dopostinterest
        Me._PostedFlag = postedflag
        Me._Remarks = remarks
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
        
    End Sub
    
    ''' <summary>
    ''' Every attribute in this class has ColumnOrdinal 0, so the ordinal does not tell the columns
    ''' apart; ColumnName does. AllowDbNull is false here, yet the property type still accepts
    ''' Nothing so that an unsaved object can exist.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="StationaryChargesId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property StationaryChargesId() As Nullable(Of Integer)
        Get
            Return Me._StationaryChargesId
        End Get
        Set
            ' The setter accepts any value, including Nothing, even though the attribute flags the
            ' column as read-only. Because the property is Overridable, a derived class can add
            ' checks or change tracking around this assignment.
            Me._StationaryChargesId = value
        End Set
    End Property
    
    ''' <summary>
    ''' Marked as a foreign key to AccountHeadId in g_AccountHead, with nulls disallowed in the
    ''' column. Whether a matching row exists is not checked here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property AccountHeadId() As Nullable(Of Integer)
        Get
            Return Me._AccountHeadId
        End Get
        Set
            Me._AccountHeadId = value
        End Set
    End Property
    
    ''' <summary>
    ''' Marked as a foreign key to AccountId in b_Account, with nulls disallowed in the column. As
    ''' with the other fields, the object itself will hold Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property AccountId() As Nullable(Of Integer)
        Get
            Return Me._AccountId
        End Get
        Set
            Me._AccountId = value
        End Set
    End Property
    
    ''' <summary>
    ''' Described as a datetime column with precision 23 and scale 3. Any time-of-day part passes
    ''' through the property unchanged.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CalculationDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
    Public Overridable Property CalculationDate() As Nullable(Of System.DateTime)
        Get
            Return Me._CalculationDate
        End Get
        Set
            Me._CalculationDate = value
        End Set
    End Property
    
    ''' <summary>
    ''' FromDate and ToDate are independent fields. The class keeps no ordering rule between them,
    ''' so any such rule must be applied by callers.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
    Public Overridable Property FromDate() As Nullable(Of System.DateTime)
        Get
            Return Me._FromDate
        End Get
        Set
            Me._FromDate = value
        End Set
    End Property
    
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
    Public Overridable Property ToDate() As Nullable(Of System.DateTime)
        Get
            Return Me._ToDate
        End Get
        Set
            Me._ToDate = value
        End Set
    End Property
    
    ''' <summary>
    ''' Mapped to a money column through SqlMoney, with a recorded default of 0. Decimal can hold
    ''' values that money cannot, and this setter does not narrow them.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ChargesAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=false, HasDefaultValue:=true, DefaultValue:=0, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>  _
    Public Overridable Property ChargesAmount() As Nullable(Of Decimal)
        Get
            Return Me._ChargesAmount
        End Get
        Set
            Me._ChargesAmount = value
        End Set
    End Property
    
    ''' <summary>
    ''' A bit column that allows nulls and records a default of 1. An object value of Nothing is not
    ''' turned into True here, so the default only matters if the database is left to apply it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="doPostInterest", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=false, HasDefaultValue:=true, DefaultValue:=1, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>  _
    Public Overridable Property doPostInterest() As Nullable(Of Boolean)
        Get
            Return Me._doPostInterest
        End Get
        Set
            Me._doPostInterest = value
        End Set
    End Property
    
    ''' <summary>
    ''' A bit column that allows nulls and records a default of 0. It is held as a three-state
    ''' Nullable(Of Boolean), so True, False and Nothing are all distinct values.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="PostedFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=false, HasDefaultValue:=true, DefaultValue:=0, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>  _
    Public Overridable Property PostedFlag() As Nullable(Of Boolean)
        Get
            Return Me._PostedFlag
        End Get
        Set
            Me._PostedFlag = value
        End Set
    End Property
    
    ''' <summary>
    ''' The recorded default is an empty string, but a new object starts with Remarks as Nothing.
    ''' The two values are therefore distinct until something assigns the field.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=true, DefaultValue:="", IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
    Public Overridable Property Remarks() As String
        Get
            Return Me._Remarks
        End Get
        Set
            Me._Remarks = value
        End Set
    End Property
    
    ''' <summary>
    ''' CreatedBy is described as a nullable int with no foreign-key link. Nothing in this class
    ''' fills it automatically; it holds whatever the constructor or setter was given.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return Me._CreatedBy
        End Get
        Set
            Me._CreatedBy = value
        End Set
    End Property
    
    ''' <summary>
    ''' CreatedOn is likewise never stamped by this class. It keeps the value passed in, or Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
    Public Overridable Property CreatedOn() As Nullable(Of System.DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set
            Me._CreatedOn = value
        End Set
    End Property
    
    ''' <summary>
    ''' LastModifiedBy, like the other audit fields, allows nulls in the column and is set only by
    ''' callers.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return Me._LastModifiedBy
        End Get
        Set
            Me._LastModifiedBy = value
        End Set
    End Property
    
    ''' <summary>
    ''' LastModifiedOn is not updated when other properties change. Callers must set it themselves
    ''' if they want it to track edits.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
    Public Overridable Property LastModifiedOn() As Nullable(Of System.DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set
            ' The assignment is the whole setter, so a derived class overriding this property is
            ' the only place in the type hierarchy where extra work on change could be added.
            Me._LastModifiedOn = value
        End Set
    End Property
    
End Class
#End Region
End Namespace
