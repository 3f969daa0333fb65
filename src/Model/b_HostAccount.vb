' Holds one record that pairs two account ids, both referencing AccountId in b_Account, along with
' audit columns for who created or last changed it and when. Each column is a nullable private
' field behind an Overridable read-write property. An AdDbColumnInfoAttribute on each property
' describes its column: name, database type, size, nullability, and key and foreign-key links. The
' class does no checking or database work. Values enter through the full constructor or the
' setters and come back unchanged from the getters.
Imports System.Data.SqlTypes
Imports System.Xml.Serialization
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Common.Model


Namespace Model

Public Class b_HostAccount

    #Region "Member Declarations"
    
	''' <summary>
	''' Stays Nothing on an object made with the parameterless constructor, because nothing in this
	''' class assigns a key.
	''' </summary>
	Private _HostAccountId As Nullable(Of Integer)
	''' <summary>
	''' Its column is marked AllowDbNull:=false, so this must hold a value for a row to meet that
	''' column rule, even though the field type allows Nothing.
	''' </summary>
	Private _HostedByAccountId As Nullable(Of Integer)
	''' <summary>
	''' Has the same non-null column rule as _HostedByAccountId, and it points at the same
	''' b_Account.AccountId column.
	''' </summary>
	Private _HostedAccountId As Nullable(Of Integer)
	''' <summary>
	''' Audit columns from here down are marked AllowDbNull:=true, so Nothing here matches a column
	''' that can be null.
	''' </summary>
	Private _CreatedBy As Nullable(Of Integer)
	Private _CreatedOn As Nullable(Of DateTime)
	Private _LastModifiedBy As Nullable(Of Integer)
	Private _LastModifiedOn As Nullable(Of DateTime)
    #End Region
    
    #Region "Constructors"
    
    ''' <summary>
    ''' Leaves every field Nothing, so each property reads as HasValue = False until it is set.
    ''' </summary>
    Public Sub New()
    End Sub
    
    ''' <summary>
    ''' Arguments are positional and mostly the same type. Passing (1, 5, 9, ...) gives key 1,
    ''' hosting account 5 and hosted account 9, but swapping the 5 and the 9 still compiles and
    ''' silently reverses the pairing.
    ''' </summary>
    Public Sub New( _
		hostaccountid as Nullable(Of Integer), _
		hostedbyaccountid as Nullable(Of Integer), _
		hostedaccountid as Nullable(Of Integer), _
		createdby as Nullable(Of Integer), _
		createdon as Nullable(Of DateTime), _
		lastmodifiedby as Nullable(Of Integer), _
		lastmodifiedon as Nullable(Of DateTime))
		
		' Copies each argument straight into its field with no checks, so Nothing stays Nothing.
		_HostAccountId = hostaccountid
		_HostedByAccountId = hostedbyaccountid
		_HostedAccountId = hostedaccountid
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifiedBy = lastmodifiedby
		_LastModifiedOn = lastmodifiedon
    End Sub
    
    #End Region
    
    #Region "Public Properties"
    
    ''' <summary>
    ''' The metadata marks this as the identity primary key: auto-incremented and read-only. The
    ''' attribute only describes the column. The property still stores whatever is assigned, and
    ''' being Overridable, a subclass may change that.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:="",ColumnName:="HostAccountId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=true,IsAutoIncrement:=true,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=true,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=true,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")> _
    Public Overridable Property HostAccountId() As Nullable(Of Integer)
        Get
            Return _HostAccountId
        End Get
        Set ( ByVal value As Nullable(Of Integer) )
            _HostAccountId = value
        End Set
    End Property
    ''' <summary>
    ''' Foreign key to b_Account.AccountId, typed as a four-byte int column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:="",ColumnName:="HostedByAccountId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=True,FkColumnName:="AccountId",FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")> _
    Public Overridable Property HostedByAccountId() As Nullable(Of Integer)
        Get
            Return _HostedByAccountId
        End Get
        Set ( ByVal value As Nullable(Of Integer) )
            _HostedByAccountId = value
        End Set
    End Property
    ''' <summary>
    ''' Has identical metadata to HostedByAccountId apart from the column name. Which side of the
    ''' pairing an id belongs to depends only on which of these two properties receives it.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:="",ColumnName:="HostedAccountId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=false,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=True,FkColumnName:="AccountId",FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")> _
    Public Overridable Property HostedAccountId() As Nullable(Of Integer)
        Get
            Return _HostedAccountId
        End Get
        Set ( ByVal value As Nullable(Of Integer) )
            _HostedAccountId = value
        End Set
    End Property
    ''' <summary>
    ''' Nullable int audit column with no foreign-key link in its metadata.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:="",ColumnName:="CreatedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set ( ByVal value As Nullable(Of Integer) )
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Maps to a SQL datetime column through SqlTypes.SqlDateTime, whose range begins in 1753.
    ''' DateTime values such as DateTime.MinValue fall outside the column type even though the
    ''' property accepts them.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime,ColumnDescription:="",ColumnName:="CreatedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set ( ByVal value As Nullable(Of DateTime) )
            _CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Same int metadata as CreatedBy, with nulls allowed.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32,ColumnDescription:="",ColumnName:="LastModifiedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(Integer),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set ( ByVal value As Nullable(Of Integer) )
            _LastModifiedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Has the same datetime mapping and SqlDateTime range as CreatedOn.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime,ColumnDescription:="",ColumnName:="LastModifiedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=false,IsKey:=false,AllowDbNull:=true,IsIdentity:=false,IsAutoIncrement:=false,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=false,HasDefaultValue:=false,DefaultValue:=Nothing,IsReadOnly:=false,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime),CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set ( ByVal value As Nullable(Of DateTime) )
            _LastModifiedOn = value
        End Set
    End Property
    
    #End Region
    
End Class
End Namespace
