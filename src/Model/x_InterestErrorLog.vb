' Holds one row of an interest error log table as a plain object. Each column has a Nullable or
' String property backed by a private field, and each property carries an AdDbColumnInfo attribute
' describing the column's name, SQL type, size, nullability and key role. Values arrive either
' through the eight-argument constructor, which copies every argument straight into its field, or
' through the property setters after the parameterless constructor. No member validates, converts
' or raises events, so the rules in the attributes are described here but not enforced. The class
' is Partial, so other declarations may add members to the same type.
Imports System

Namespace Model

    Partial Public Class x_InterestErrorLog
        
        ''' <summary>
        ''' Leaves every field at its default. All seven Nullable properties then read as Nothing
        ''' (HasValue is False), and Remarks is Nothing until it is set.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        
        ''' <summary>
        ''' Assigns each argument to its field in declaration order with no checks. Passing Nothing
        ''' for columns whose metadata says AllowDbNull False, such as AccountId or OnDate, is
        ''' accepted. Several arguments share a type, so swapping two Integer arguments (for example
        ''' createdby and lastmodifiedby) compiles and stores the values in the wrong fields.
        ''' </summary>
        Public Sub New(ByVal interesterrorlogid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal ondate As System.Nullable(Of DateTime), ByVal remarks As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            MyBase.New
            Me._InterestErrorLogId = interesterrorlogid
            Me._AccountId = accountid
            Me._OnDate = ondate
            Me._Remarks = remarks
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub
        
        ''' <summary>
        ''' Primary key column marked identity, auto-increment and read-only, so its value is
        ''' produced by the database. The property stays Nullable so an instance that has not been
        ''' stored can hold Nothing. The setter still accepts any value regardless of IsReadOnly.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="InterestErrorLogId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
        Public Overridable Property InterestErrorLogId() As System.Nullable(Of Integer)
            Get
                Return Me._InterestErrorLogId
            End Get
            Set
                Me._InterestErrorLogId = value
            End Set
        End Property
        
        ''' <summary>
        ''' Foreign key to AccountId in b_Account. The metadata forbids null, but the setter does
        ''' not check for Nothing or confirm that the account exists.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
        Public Overridable Property AccountId() As System.Nullable(Of Integer)
            Get
                Return Me._AccountId
            End Get
            Set
                Me._AccountId = value
            End Set
        End Property
        
        ''' <summary>
        ''' Required datetime column with precision 23 and scale 3, giving three fractional-second
        ''' digits. The setter passes any DateTime value through unchanged.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="OnDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
        Public Overridable Property OnDate() As System.Nullable(Of DateTime)
            Get
                Return Me._OnDate
            End Get
            Set
                Me._OnDate = value
            End Set
        End Property
        
        ''' <summary>
        ''' Optional varchar text of at most 255 characters according to the metadata. The property
        ''' itself stores strings of any length, and it accepts Nothing, matching AllowDbNull True.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
        Public Overridable Property Remarks() As String
            Get
                Return Me._Remarks
            End Get
            Set
                Me._Remarks = value
            End Set
        End Property
        
        ''' <summary>
        ''' Audit column for the creator's identifier. This property and the three audit properties
        ''' below it are optional in the metadata. This class never fills them automatically, so
        ''' they hold only what callers assign.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set
                Me._CreatedBy = value
            End Set
        End Property
        
        ''' <summary>
        ''' Creation time, stored as a nullable datetime with the same precision and scale as
        ''' OnDate.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set
                Me._CreatedOn = value
            End Set
        End Property
        
        ''' <summary>
        ''' Identifier of the last modifier. Nothing here ties it to CreatedBy or updates it when
        ''' another property changes.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set
                Me._LastModifiedBy = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last modification time. No other setter touches it, so it changes only when it is
        ''' assigned directly.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set
                Me._LastModifiedOn = value
            End Set
        End Property
        
        ''' <summary>
        ''' Backing fields that are read and written only by the properties and the full
        ''' constructor. The object's whole state lives in these eight fields.
        ''' </summary>
        Private _InterestErrorLogId As System.Nullable(Of Integer)
        
        Private _AccountId As System.Nullable(Of Integer)
        
        Private _OnDate As System.Nullable(Of DateTime)
        
        Private _Remarks As String
        
        Private _CreatedBy As System.Nullable(Of Integer)
        
        Private _CreatedOn As System.Nullable(Of DateTime)
        
        Private _LastModifiedBy As System.Nullable(Of Integer)
        
        Private _LastModifiedOn As System.Nullable(Of DateTime)
    End Class
End Namespace
