' Holds one database row as nine nullable values, each kept in a private field and exposed through
' a get/set property that carries column metadata in an AdDbColumnInfoAttribute. An instance is
' built either empty and filled property by property, or in one step through the constructor that
' takes all nine values in field order. Nothing is checked or converted: every getter returns
' exactly what was last stored, whether it came through the constructor or a setter. The
' attributes describe keys, foreign keys, nullability and SQL types for code that reads them.
Namespace Model
''' <summary>
''' Every property is Overridable, so a subclass can intercept reads or writes of any single column
''' while keeping the same attribute metadata.
''' </summary>
Public Class g_HOGL


	''' <summary>
	''' Nullable, so an instance can exist with no key value, even though the property's metadata
	''' marks this column as an identity primary key.
	''' </summary>
	Private _HOGLId As System.Nullable(Of Int32)

	''' <summary>
	''' Holds the id that the metadata links to the OrgElementId column of g_OrgElement.
	''' </summary>
	Private _OrgElementId As System.Nullable(Of Int32)

	''' <summary>
	''' Holds the id that the metadata links to the AccountHeadId column of g_AccountHead.
	''' </summary>
	Private _AccountHeadId As System.Nullable(Of Int32)

	Private _AsOnDate As System.Nullable(Of DateTime)

	''' <summary>
	''' Decimal on the .NET side, while the property's metadata maps it to a SQL money column.
	''' </summary>
	Private _Balance As System.Nullable(Of Decimal)

	''' <summary>
	''' The four audit fields that follow are the only columns whose metadata allows database nulls.
	''' </summary>
	Private _CreatedBy As System.Nullable(Of Int32)

	Private _CreatedOn As System.Nullable(Of DateTime)

	Private _LastModifiedBy As System.Nullable(Of Int32)

	Private _LastModifiedOn As System.Nullable(Of DateTime)


	''' <summary>
	''' Leaves every field as Nothing (HasValue is False), so callers must set any required columns
	''' through the properties before the object holds a complete row.
	''' </summary>
	Public Sub New()

	End Sub

	''' <summary>
	''' Parameters follow the same order as the fields, so swapping two Int32 arguments, such as
	''' orgelementid and accountheadid, compiles without error and silently stores the ids in the
	''' wrong columns.
	''' </summary>
	Public Sub New(hoglid As System.Nullable(Of Int32), orgelementid As System.Nullable(Of Int32), accountheadid As System.Nullable(Of Int32), asondate As System.Nullable(Of DateTime), balance As System.Nullable(Of Decimal), createdby As System.Nullable(Of Int32), createdon As System.Nullable(Of DateTime), lastmodifiedby As System.Nullable(Of Int32), lastmodifiedon As System.Nullable(Of DateTime))
		' Values are copied as given, and Nothing is accepted even for columns whose metadata says
		' AllowDbNull is False.
		Me._HOGLId = hoglid
		Me._OrgElementId = orgelementid
		Me._AccountHeadId = accountheadid
		Me._AsOnDate = asondate
		Me._Balance = balance
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
	End Sub


	''' <summary>
	''' Metadata flags this column as primary key, identity, auto-increment and read-only; the
	''' property below still accepts any value through its setter.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="HOGLId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=True,IsAutoIncrement:=True,DataTypeName:=Nothing,DataType:=GetType(Int32),IsPrimaryKey:=True,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=True,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")>
	Public Overridable Property HOGLId As System.Nullable(Of Int32)
		Get
			Return _HOGLId
		End Get
		Set(value As System.Nullable(Of Int32))
			' No guard here, so a key value can be overwritten after construction.
			_HOGLId = value
		End Set
	End Property

	''' <summary>
	''' Foreign key to g_OrgElement.OrgElementId with AllowDbNull False, so a stored Nothing has no
	''' matching valid column value.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="OrgElementId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=True,FkColumnName:="OrgElementId",FkTableName:="g_OrgElement",NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")>
	Public Overridable Property OrgElementId As System.Nullable(Of Int32)
		Get
			Return _OrgElementId
		End Get
		Set(value As System.Nullable(Of Int32))
			_OrgElementId = value
		End Set
	End Property

	''' <summary>
	''' Foreign key to g_AccountHead.AccountHeadId, also declared non-nullable in the metadata.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="AccountHeadId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=True,FkColumnName:="AccountHeadId",FkTableName:="g_AccountHead",NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")>
	Public Overridable Property AccountHeadId As System.Nullable(Of Int32)
		Get
			Return _AccountHeadId
		End Get
		Set(value As System.Nullable(Of Int32))
			_AccountHeadId = value
		End Set
	End Property

	''' <summary>
	''' Maps to a SQL datetime column with precision 23 and scale 3, as the metadata records for the
	''' other date columns too.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="AsOnDate",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")>
	Public Overridable Property AsOnDate As System.Nullable(Of DateTime)
		Get
			Return _AsOnDate
		End Get
		Set(value As System.Nullable(Of DateTime))
			_AsOnDate = value
		End Set
	End Property

	''' <summary>
	''' Provider type is SqlMoney with CoreDbType money, while the .NET type stays Decimal.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal,ColumnDescription:="",ColumnName:="Balance",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(Decimal),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=19,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney),CoreDbType:="money")>
	Public Overridable Property Balance As System.Nullable(Of Decimal)
		Get
			Return _Balance
		End Get
		Set(value As System.Nullable(Of Decimal))
			' Stores the Decimal unchanged, with no rounding to the column's scale.
			_Balance = value
		End Set
	End Property

	''' <summary>
	''' Audit column declared with AllowDbNull True, so Nothing here matches the column's metadata.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="CreatedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")>
	Public Overridable Property CreatedBy As System.Nullable(Of Int32)
		Get
			Return _CreatedBy
		End Get
		Set(value As System.Nullable(Of Int32))
			_CreatedBy = value
		End Set
	End Property

	''' <summary>
	''' Nullable datetime audit column, with the same 8-byte size as AsOnDate.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="CreatedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")>
	Public Overridable Property CreatedOn As System.Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(value As System.Nullable(Of DateTime))
			_CreatedOn = value
		End Set
	End Property

	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32,ColumnDescription:="",ColumnName:="LastModifiedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")>
	Public Overridable Property LastModifiedBy As System.Nullable(Of Int32)
		Get
			Return _LastModifiedBy
		End Get
		Set(value As System.Nullable(Of Int32))
			' Stored as given, with no link to LastModifiedOn; callers must set both if they want
			' them kept in step.
			_LastModifiedBy = value
		End Set
	End Property

	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime,ColumnDescription:="",ColumnName:="LastModifiedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,DefaultValue:=Nothing,IsReadOnly:=False,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")>
	Public Overridable Property LastModifiedOn As System.Nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set(value As System.Nullable(Of DateTime))
			' Last of the nine fields; the class adds no equality, copy or validation logic beyond
			' these accessors.
			_LastModifiedOn = value
		End Set
	End Property


End Class
End Namespace
