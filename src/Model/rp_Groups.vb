' Represents one group record as a plain object: an id, a parent id, a code, a name, a sequence
' number, and who created or last modified it and when. Each value lives in a private field behind
' an Overridable property, and the class has no other logic. Each property carries an
' AdDbColumnInfoAttribute describing its database column: the column name, DbType, size, whether
' it may be null, and key, identity and read-only flags. Code that reads these attributes through
' reflection can learn the column mapping without a separate schema. The class enforces none of
' that metadata itself, so whatever a caller assigns is stored as given.
Imports System
Imports Pelravia.AdDataAccessComponent


Namespace Model

	''' <summary>
	''' there are no comments for rp_groups in the schema.
	''' </summary>
	Public Class rp_Groups

        ''' <summary>
        ''' Leaves every field at its default, meaning Nothing for each nullable number, date and
        ''' string, so a caller can start from an empty record and set properties one at a time.
        ''' </summary>
        Public Sub New()
        End Sub

		''' <summary>
		''' Copies the nine arguments straight into the backing fields in the same order as the
		''' properties below. The Overridable setters are bypassed, so a derived class that
		''' overrides a setter will not see these values arrive. For example, New(5, Nothing, "A1",
		''' "Alpha", 1, Nothing, Nothing, Nothing, Nothing) gives GroupId 5 and leaves ParentGroupId
		''' and every audit field with HasValue False.
		''' </summary>
		Public Sub New(ByVal groupid As Nullable(of Integer), ByVal parentgroupid As Nullable(of Integer), ByVal groupcode As String, ByVal groupname As String, ByVal sequenceno As Nullable(of Integer), ByVal createdby As Nullable(of Integer), ByVal createdon As Nullable(of DateTime), ByVal lastmodifiedby As Nullable(of Integer), ByVal lastmodifiedon As Nullable(of DateTime))
			Me._GroupId = groupid
			Me._ParentGroupId = parentgroupid
			Me._GroupCode = groupcode
			Me._GroupName = groupname
			Me._SequenceNo = sequenceno
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub

		''' <summary>
		''' The metadata marks GroupId as the primary key and as an identity, auto-increment,
		''' read-only, non-null int column. The property is still Nullable and writable, so after
		''' the empty constructor it has no value until something assigns one.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:= "", ColumnName:="GroupId", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property GroupId() As Nullable(of Integer)
			Get
				Return Me._GroupId
			End Get
			Set(ByVal value As Nullable(of Integer))
				Me._GroupId = value
			End Set
		End Property
		Private _GroupId As Nullable(of Integer)

        ''' <summary>
        ''' ParentGroupId may be null according to its metadata. IsForeignKey is false and no
        ''' FkTableName is given, so the attribute records no link to another table or column.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:= "", ColumnName:="ParentGroupId", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property ParentGroupId() As Nullable(of Integer)
			Get
				Return Me._ParentGroupId
			End Get
			Set(ByVal value As Nullable(of Integer))
				Me._ParentGroupId = value
			End Set
		End Property
		Private _ParentGroupId As Nullable(of Integer)

		''' <summary>
		''' GroupCode is described as a non-null varchar of size 50. Because the setter stores any
		''' String, Nothing or a longer value is kept here unchanged, and only code that checks the
		''' attribute or the database itself would reject it.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:= "", ColumnName:="GroupCode", ColumnOrdinal:= 0, ColumnSize:= 50, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
		Public Overridable Property GroupCode() As String
			Get
				Return Me._GroupCode
			End Get
			Set(ByVal value As String)
				Me._GroupCode = value
			End Set
		End Property
		Private _GroupCode As String

		''' <summary>
		''' GroupName follows the same pattern as GroupCode, with a non-null varchar column of size
		''' 500 and no length or null check in the setter.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:= "", ColumnName:="GroupName", ColumnOrdinal:= 0, ColumnSize:= 500, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
		Public Overridable Property GroupName() As String
			Get
				Return Me._GroupName
			End Get
			Set(ByVal value As String)
				Me._GroupName = value
			End Set
		End Property
		Private _GroupName As String

		''' <summary>
		''' SequenceNo is a nullable int column. Nothing in this class orders groups by it or
		''' assigns it, so it keeps whatever value a caller or loader supplies.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:= "", ColumnName:="SequenceNo", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property SequenceNo() As Nullable(of Integer)
			Get
				Return Me._SequenceNo
			End Get
			Set(ByVal value As Nullable(of Integer))
				Me._SequenceNo = value
			End Set
		End Property
		Private _SequenceNo As Nullable(of Integer)

		''' <summary>
		''' CreatedBy is a nullable int audit column. It is not filled automatically when an
		''' instance is created, so it stays without a value unless passed to the constructor or set
		''' explicitly.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:= "", ColumnName:="CreatedBy", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property CreatedBy() As Nullable(of Integer)
			Get
				Return Me._CreatedBy
			End Get
			Set(ByVal value As Nullable(of Integer))
				Me._CreatedBy = value
			End Set
		End Property
		Private _CreatedBy As Nullable(of Integer)

		''' <summary>
		''' CreatedOn maps to a nullable datetime column with the precision 23 and scale 3 listed in
		''' the attribute. No timestamp is taken from the clock here, so Nothing remains until a
		''' value is assigned.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:= "", ColumnName:="CreatedOn", ColumnOrdinal:= 0, ColumnSize:= 8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property CreatedOn() As Nullable(of DateTime)
			Get
				Return Me._CreatedOn
			End Get
			Set(ByVal value As Nullable(of DateTime))
				Me._CreatedOn = value
			End Set
		End Property
		Private _CreatedOn As Nullable(of DateTime)

		''' <summary>
		''' LastModifiedBy pairs with LastModifiedOn below. Neither is updated when other properties
		''' change, so keeping them current is left to whoever modifies the record.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:= "", ColumnName:="LastModifiedBy", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
		Public Overridable Property LastModifiedBy() As Nullable(of Integer)
			Get
				Return Me._LastModifiedBy
			End Get
			Set(ByVal value As Nullable(of Integer))
				Me._LastModifiedBy = value
			End Set
		End Property
		Private _LastModifiedBy As Nullable(of Integer)

		''' <summary>
		''' LastModifiedOn uses the same nullable datetime metadata as CreatedOn. Setting either of
		''' the other properties leaves this value untouched.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:= "", ColumnName:="LastModifiedOn", ColumnOrdinal:= 0, ColumnSize:= 8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
		Public Overridable Property LastModifiedOn() As Nullable(of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set(ByVal value As Nullable(of DateTime))
				Me._LastModifiedOn = value
			End Set
		End Property
		Private _LastModifiedOn As Nullable(of DateTime)

	End Class

End Namespace
