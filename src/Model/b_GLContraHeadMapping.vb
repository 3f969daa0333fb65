' Holds one row of a mapping that pairs an account head and a transaction description with a
' mapped account head, along with audit fields recording who created and last changed the row and
' when. Each column lives in a private Nullable field exposed through an overridable property.
' Each property carries an AdDbColumnInfoAttribute naming the database column it stands for, with
' its type, size, nullability and key or foreign-key role. There is no shared state and no
' required call order: an instance is either built empty and filled through the setters, or filled
' all at once through the full constructor.
Imports System
Imports AdDataAccessComponent
Imports System.Security.Permissions
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model
	Public Class b_GLContraHeadMapping
	
		''' <summary>
		''' Every field is Nullable so that Nothing can mean "not set". This field backs the primary
		''' key, which its attribute marks as an identity column, so the database assigns its value.
		''' </summary>
		Private _GLContraHeadMappingId As System.Nullable(Of Integer)
		''' <summary>
		''' The source account head of the mapping; its attribute ties it to the g_AccountHead
		''' table.
		''' </summary>
		Private _AccountHeadId As System.Nullable(Of Integer)
		Private _TransactionDescriptionId As System.Nullable(Of Integer)
		''' <summary>
		''' The account head the pair of AccountHeadId and TransactionDescriptionId is mapped to.
		''' </summary>
		Private _MappedAccountHeadId As System.Nullable(Of Integer)
		''' <summary>
		''' The four audit fields are the only columns whose attributes allow database nulls.
		''' </summary>
		Private _CreatedBy As System.Nullable(Of Integer)
		Private _CreatedOn As System.Nullable(Of DateTime)
		Private _LastModifiedBy As System.Nullable(Of Integer)
		Private _LastModifiedOn As System.Nullable(Of DateTime)
	
		''' <summary>
		''' Leaves every field as Nothing, so all properties, including the key, read as Nothing
		''' until set.
		''' </summary>
		Public Sub New()
		End Sub
	
		''' <summary>
		''' Copies each argument into its field without checks. All parameters except the two dates
		''' share the type Integer?, so swapping two of them by position still compiles and silently
		''' stores values in the wrong columns.
		''' </summary>
		Public Sub New(ByVal glcontraheadmappingid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal transactiondescriptionid As System.Nullable(Of Integer), ByVal mappedaccountheadid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
			Me._GLContraHeadMappingId = glcontraheadmappingid
			Me._AccountHeadId = accountheadid
			Me._TransactionDescriptionId = transactiondescriptionid
			Me._MappedAccountHeadId = mappedaccountheadid
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub
	
		''' <summary>
		''' Marks the key as identity, auto-increment, read-only and primary key. These flags, not
		''' the property itself, carry that rule, since the setter below accepts any value.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="GLContraHeadMappingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property GLContraHeadMappingId() As System.Nullable(Of Integer)
			Get
				Return Me._GLContraHeadMappingId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				' Setters do no validation or change tracking, so any value, including Nothing, is
				' stored as given.
				Me._GLContraHeadMappingId=value
			End Set
		End Property
	
		''' <summary>
		''' The column is declared not nullable, so the Nullable type alone does not make Nothing a
		''' valid stored value for it. It is the foreign key to g_AccountHead.AccountHeadId.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
			Get
				Return Me._AccountHeadId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._AccountHeadId=value
			End Set
		End Property
	
		''' <summary>
		''' A required foreign key into x_TransactionDescription, keyed by TransactionDescriptionId.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TransactionDescriptionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="TransactionDescriptionId", FkTableName:="x_TransactionDescription", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property TransactionDescriptionId() As System.Nullable(Of Integer)
			Get
				Return Me._TransactionDescriptionId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._TransactionDescriptionId=value
			End Set
		End Property
	
		''' <summary>
		''' Also declared not nullable, but unlike AccountHeadId it is not flagged as a foreign key,
		''' so its attribute names no referenced table.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="MappedAccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property MappedAccountHeadId() As System.Nullable(Of Integer)
			Get
				Return Me._MappedAccountHeadId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._MappedAccountHeadId=value
			End Set
		End Property
	
		''' <summary>
		''' The first of the audit columns, all declared as allowing database nulls, so Nothing is a
		''' valid value here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
			Get
				Return Me._CreatedBy
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._CreatedBy=value
			End Set
		End Property
	
		''' <summary>
		''' A datetime column of size 8, with SqlDateTime as its provider-specific type.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return Me._CreatedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				Me._CreatedOn=value
			End Set
		End Property
	
		''' <summary>
		''' An integer column for the modifier, mirroring the attribute on CreatedBy.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
			Get
				Return Me._LastModifiedBy
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
				Me._LastModifiedBy=value
			End Set
		End Property
	
		''' <summary>
		''' Same datetime metadata as CreatedOn. Nothing in this class fills it in automatically, so
		''' callers must set it when they change the row.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				Me._LastModifiedOn=value
			End Set
		End Property
	End Class

End Namespace
