' Holds one loan-suit record as nine nullable fields, each exposed through an overridable property
' that reads and writes its field directly, with no checks or side effects. Every property carries
' an AdDbColumnInfoAttribute whose named arguments describe the matching database column: its
' name, DbType, size, nullability, and key, identity and foreign-key flags. An instance can be
' built empty and filled one property at a time, or filled at once through the nine-argument
' constructor. Instances share no state, and no call order is required, since each property stands
' apart from the others.
Namespace Model
''' <summary>
''' Declared without a base type, so MyBase in both constructors is Object; because the properties
''' are Overridable, a subclass may replace any getter or setter.
''' </summary>
Public Class c_LoanSuit
    
    ''' <summary>
    ''' Each backing field is Nullable, so a database NULL or a value not yet loaded is held as
    ''' Nothing rather than as a default such as 0 or the minimum Date.
    ''' </summary>
    Private _LoanSuitId As System.Nullable(Of System.Int32)
    Private _LoanId As System.Nullable(Of System.Int32)
    Private _StopInterest As System.Nullable(Of System.Boolean)
    Private _ArbitrationSuitDate As System.Nullable(Of System.DateTime)
    Private _InterestStopDate As System.Nullable(Of System.DateTime)
    Private _CreatedBy As System.Nullable(Of System.Int32)
    Private _CreatedOn As System.Nullable(Of System.DateTime)
    Private _LastModifiedBy As System.Nullable(Of System.Int32)
    Private _LastModifiedOn As System.Nullable(Of System.DateTime)
    
    
    ''' <summary>
    ''' Leaves every field Nothing; for example, LoanSuitId.HasValue stays False until a value is
    ''' assigned.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Copies the nine arguments into the fields by position, with no validation. Four arguments
    ''' are Nullable Int32 and four are Nullable DateTime, so swapping two of the same type, such as
    ''' createdby and lastmodifiedby, still compiles and silently stores each in the other's field.
    ''' </summary>
    Public Sub New(ByVal loansuitid As System.Nullable(Of System.Int32), ByVal loanid As System.Nullable(Of System.Int32), ByVal stopinterest As System.Nullable(Of System.Boolean), ByVal arbitrationsuitdate As System.Nullable(Of System.DateTime), ByVal intereststopdate As System.Nullable(Of System.DateTime), ByVal createdby As System.Nullable(Of System.Int32), ByVal createdon As System.Nullable(Of System.DateTime), ByVal lastmodifiedby As System.Nullable(Of System.Int32), ByVal lastmodifiedon As System.Nullable(Of System.DateTime))
        MyBase.New
        Me._LoanSuitId = loansuitid
        Me._LoanId = loanid
        Me._StopInterest = stopinterest
        Me._ArbitrationSuitDate = arbitrationsuitdate
        Me._InterestStopDate = intereststopdate
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub
    
    ''' <summary>
    ''' The attribute marks this column as the identity, auto-increment, read-only primary key that
    ''' rejects NULL. The property still has a public setter and a nullable type, so a record not
    ''' yet saved can hold Nothing here.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="LoanSuitId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=true,IsAutoIncrement:=true,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=true,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=true,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")>  _
    Public Overridable Property LoanSuitId() As System.Nullable(Of Integer)
        Get
            Return Me._LoanSuitId
        End Get
        Set
            Me._LoanSuitId = value
        End Set
    End Property
    
    ''' <summary>
    ''' The attribute declares a non-null foreign key to the LoanId column of table c_Loan; the
    ''' setter stores any value, Nothing included, without checking it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="LoanId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=true,FkColumnName:="LoanId",FkTableName:="c_Loan",NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")>  _
    Public Overridable Property LoanId() As System.Nullable(Of Integer)
        Get
            Return Me._LoanId
        End Get
        Set
            Me._LoanId = value
        End Set
    End Property
    
    ''' <summary>
    ''' Maps a nullable bit column, so the value can be True, False or Nothing. A VB If on this
    ''' property treats Nothing as False, so code that must tell an unset flag from an explicit
    ''' False should test HasValue first.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean,ColumnDescription:="",ColumnName:="StopInterest",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean),CoreDbType:="bit")>  _
    Public Overridable Property StopInterest() As System.Nullable(Of Boolean)
        Get
            Return Me._StopInterest
        End Get
        Set
            Me._StopInterest = value
        End Set
    End Property
    
    ''' <summary>
    ''' Both suit dates map to nullable datetime columns with scale 3 and are stored exactly as
    ''' given. Nothing here ties InterestStopDate to StopInterest or checks its order against
    ''' ArbitrationSuitDate.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="ArbitrationSuitDate",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Date),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")>  _
    Public Overridable Property ArbitrationSuitDate() As System.Nullable(Of Date)
        Get
            Return Me._ArbitrationSuitDate
        End Get
        Set
            Me._ArbitrationSuitDate = value
        End Set
    End Property
    
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="InterestStopDate",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Date),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")>  _
    Public Overridable Property InterestStopDate() As System.Nullable(Of Date)
        Get
            Return Me._InterestStopDate
        End Get
        Set
            Me._InterestStopDate = value
        End Set
    End Property
    
    ''' <summary>
    ''' The four audit columns from here on are nullable ints and datetimes. The class never fills
    ''' them itself, so they change only through the constructor or their setters.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="CreatedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")>  _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return Me._CreatedBy
        End Get
        Set
            Me._CreatedBy = value
        End Set
    End Property
    
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="CreatedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Date),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")>  _
    Public Overridable Property CreatedOn() As System.Nullable(Of Date)
        Get
            Return Me._CreatedOn
        End Get
        Set
            Me._CreatedOn = value
        End Set
    End Property
    
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="LastModifiedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")>  _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return Me._LastModifiedBy
        End Get
        Set
            Me._LastModifiedBy = value
        End Set
    End Property
    
    ''' <summary>
    ''' This is the last of the nine mapped columns. A new column needs its own field, an attributed
    ''' property and a constructor argument to match the pattern of the rest.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="LastModifiedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Date),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=false,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")>  _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
        Get
            Return Me._LastModifiedOn
        End Get
        Set
            Me._LastModifiedOn = value
        End Set
    End Property
    
End Class
End Namespace
