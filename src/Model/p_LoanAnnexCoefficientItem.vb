' Holds one database row as a plain object. Each private field backs one public property, and each
' property carries an AdDbColumnInfoAttribute that describes its column: name, SQL type, size,
' nullability, identity, and primary or foreign key links. The class has no logic of its own, so
' reading, writing and validation belong to whatever code consumes these attributes. Callers
' either use the empty constructor and set properties one by one, or pass all eleven values in the
' full constructor's fixed order. Setters store values exactly as given, so nothing here checks
' string lengths, ranges or required columns.
Imports System
Imports AdDataAccessComponent

Namespace Model 

	''' <summary>
	''' The column metadata sits on the properties rather than the fields. The class is not sealed
	''' and every property is Overridable, so a derived class can change how any value is stored or
	''' returned.
	''' </summary>
	Public Class p_LoanAnnexCoefficientItem
		''' <summary>
		''' Backing store for the identity primary key. It stays Nothing after the parameterless
		''' constructor. The attribute marks it identity, auto-increment and read-only, but the
		''' setter below still accepts any value.
		''' </summary>
		Private _LoanAnnexCoefficientItemId As System.Nullable(Of Int32)

		''' <summary>
		''' Its attribute declares this a non-null foreign key to
		''' p_LoanAnnexCoefficientHead.LoanAnnexCoefficientHeadId. The field type still allows
		''' Nothing, so an unfilled instance can hold no parent.
		''' </summary>
		Private _LoanAnnexCoefficientHeadId As System.Nullable(Of Int32)

		''' <summary>
		''' Its attribute declares this a non-null foreign key to
		''' p_CoefficientItem.CoefficientItemId.
		''' </summary>
		Private _CoefficientItemId As System.Nullable(Of Int32)

		''' <summary>
		''' Maps to a non-null varchar column of size 255, yet the field starts as Nothing and may
		''' be left that way by callers.
		''' </summary>
		Private _Caption As String

		Private _SeqNo As System.Nullable(Of Int32)

		''' <summary>
		''' Unlike the other two foreign keys, this link to p_Constant is declared nullable, so
		''' Nothing here is a legitimate column value.
		''' </summary>
		Private _ConstantId As System.Nullable(Of Int32)

		Private _Remarks As String

		''' <summary>
		''' The four fields from here down map to nullable columns, so Nothing in any of them
		''' matches what the column allows.
		''' </summary>
		Private _CreatedBy As System.Nullable(Of Int32)

		Private _CreatedOn As System.Nullable(Of DateTime)

		Private _LastModifiedBy As System.Nullable(Of Int32)

		Private _LastModifiedOn As System.Nullable(Of DateTime)


		''' <summary>
		''' Leaves every Nullable field with HasValue False and both strings Nothing. Callers must
		''' set at least the columns the metadata marks non-null before the object stands for a
		''' complete row.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Arguments are positional and follow the field declaration order. Several neighbouring
		''' parameters share the type Nullable(Of Int32), so swapping two of them still compiles.
		''' For example, New(Nothing, 5, 12, "A", 1, Nothing, Nothing, Nothing, Nothing, Nothing,
		''' Nothing) yields head 5, item 12, caption "A" and SeqNo 1, with no constant.
		''' </summary>
		Public Sub New(
			ByVal loanannexcoefficientitemid As System.Nullable(Of Int32), 
			ByVal loanannexcoefficientheadid As System.Nullable(Of Int32), 
			ByVal coefficientitemid As System.Nullable(Of Int32), 
			ByVal caption As String, 
			ByVal seqno As System.Nullable(Of Int32), 
			ByVal constantid As System.Nullable(Of Int32), 
			ByVal remarks As String, 
			ByVal createdby As System.Nullable(Of Int32), 
			ByVal createdon As System.Nullable(Of DateTime), 
			ByVal lastmodifiedby As System.Nullable(Of Int32), 
			ByVal lastmodifiedon As System.Nullable(Of DateTime)
		)
			' Assigns the backing fields directly instead of going through the Overridable
			' properties, so a derived class's setter overrides do not run during construction.
			Me._LoanAnnexCoefficientItemId = loanannexcoefficientitemid
			Me._LoanAnnexCoefficientHeadId = loanannexcoefficientheadid
			Me._CoefficientItemId = coefficientitemid
			Me._Caption = caption
			Me._SeqNo = seqno
			Me._ConstantId = constantid
			Me._Remarks = remarks
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub
	
		''' <summary>
		''' IsPrimaryKey is True while IsKey is False. IsReadOnly and IsIdentity are both True, so
		''' consumers of this metadata can tell this column apart from the writable ones.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.Int32, _
		 ColumnDescription:="", _
		 ColumnName:="LoanAnnexCoefficientItemId", _
		 ColumnOrdinal:=0, _
		 ColumnSize:=4, _
		 IsUnique:=False, _
		 IsKey:=False, _
		 allowDbNull:=False, _
		 IsIdentity:=True, _
		 IsAutoIncrement:=True, _
		 DataTypeName:=Nothing, _
		 DataType:=GetType(Int32), _
		 IsPrimaryKey:=True, _
		 hasDefaultValue:=False, _
		 DefaultValue:=Nothing, _
		 IsReadOnly:=True, _
		 IsForeignKey:=False, _
		 FkColumnName:=Nothing, _
		 FkTableName:=Nothing, _
		 NumericPrecision:=10, _
		 NumericScale:=255, _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		 CoreDbType:="int" _
		)> _
		Public Overridable Property LoanAnnexCoefficientItemId() As System.Nullable(Of Int32)
			Get
				' Callers must test HasValue before reading .Value, because reading .Value on an
				' empty Nullable throws InvalidOperationException.
				Return Me._LoanAnnexCoefficientItemId
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				Me._LoanAnnexCoefficientItemId = value
			End Set
		End Property
	
		''' <summary>
		''' FkColumnName and FkTableName give the referenced column and table. Both are Nothing on
		''' every property whose IsForeignKey is False.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.Int32, _
		 ColumnDescription:="", _
		 ColumnName:="LoanAnnexCoefficientHeadId", _
		 ColumnOrdinal:=0, _
		 ColumnSize:=4, _
		 IsUnique:=False, _
		 IsKey:=False, _
		 allowDbNull:=False, _
		 IsIdentity:=False, _
		 IsAutoIncrement:=False, _
		 DataTypeName:=Nothing, _
		 DataType:=GetType(Int32), _
		 IsPrimaryKey:=False, _
		 hasDefaultValue:=False, _
		 DefaultValue:=Nothing, _
		 IsReadOnly:=False, _
		 IsForeignKey:=True, _
		 FkColumnName:="LoanAnnexCoefficientHeadId", _
		 FkTableName:="p_LoanAnnexCoefficientHead", _
		 NumericPrecision:=10, _
		 NumericScale:=255, _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		 CoreDbType:="int" _
		)> _
		Public Overridable Property LoanAnnexCoefficientHeadId() As System.Nullable(Of Int32)
			Get
				Return Me._LoanAnnexCoefficientHeadId
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				Me._LoanAnnexCoefficientHeadId = value
			End Set
		End Property
	
		''' <summary>
		''' Same shape as the head link above: non-null, not unique, and a foreign key.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.Int32, _
		 ColumnDescription:="", _
		 ColumnName:="CoefficientItemId", _
		 ColumnOrdinal:=0, _
		 ColumnSize:=4, _
		 IsUnique:=False, _
		 IsKey:=False, _
		 allowDbNull:=False, _
		 IsIdentity:=False, _
		 IsAutoIncrement:=False, _
		 DataTypeName:=Nothing, _
		 DataType:=GetType(Int32), _
		 IsPrimaryKey:=False, _
		 hasDefaultValue:=False, _
		 DefaultValue:=Nothing, _
		 IsReadOnly:=False, _
		 IsForeignKey:=True, _
		 FkColumnName:="CoefficientItemId", _
		 FkTableName:="p_CoefficientItem", _
		 NumericPrecision:=10, _
		 NumericScale:=255, _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		 CoreDbType:="int" _
		)> _
		Public Overridable Property CoefficientItemId() As System.Nullable(Of Int32)
			Get
				Return Me._CoefficientItemId
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				Me._CoefficientItemId = value
			End Set
		End Property
	
		''' <summary>
		''' ColumnSize 255 is only metadata. The setter neither trims nor rejects a longer string,
		''' so any length limit has to be enforced by the code that writes the row.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.String, _
		 ColumnDescription:="", _
		 ColumnName:="Caption", _
		 ColumnOrdinal:=0, _
		 ColumnSize:=255, _
		 IsUnique:=False, _
		 IsKey:=False, _
		 allowDbNull:=False, _
		 IsIdentity:=False, _
		 IsAutoIncrement:=False, _
		 DataTypeName:=Nothing, _
		 DataType:=GetType(String), _
		 IsPrimaryKey:=False, _
		 hasDefaultValue:=False, _
		 DefaultValue:=Nothing, _
		 IsReadOnly:=False, _
		 IsForeignKey:=False, _
		 FkColumnName:=Nothing, _
		 FkTableName:=Nothing, _
		 NumericPrecision:=255, _
		 NumericScale:=255, _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
		 CoreDbType:="varchar" _
		)> _
		Public Overridable Property Caption() As String
			Get
				Return Me._Caption
			End Get
			Set(ByVal value As String)
				Me._Caption = value
			End Set
		End Property
	
		''' <summary>
		''' Declared as a non-null int with no default value, so a row needs a SeqNo supplied by the
		''' caller.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.Int32, _
		 ColumnDescription:="", _
		 ColumnName:="SeqNo", _
		 ColumnOrdinal:=0, _
		 ColumnSize:=4, _
		 IsUnique:=False, _
		 IsKey:=False, _
		 allowDbNull:=False, _
		 IsIdentity:=False, _
		 IsAutoIncrement:=False, _
		 DataTypeName:=Nothing, _
		 DataType:=GetType(Int32), _
		 IsPrimaryKey:=False, _
		 hasDefaultValue:=False, _
		 DefaultValue:=Nothing, _
		 IsReadOnly:=False, _
		 IsForeignKey:=False, _
		 FkColumnName:=Nothing, _
		 FkTableName:=Nothing, _
		 NumericPrecision:=10, _
		 NumericScale:=255, _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		 CoreDbType:="int" _
		)> _
		Public Overridable Property SeqNo() As System.Nullable(Of Int32)
			Get
				Return Me._SeqNo
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				Me._SeqNo = value
			End Set
		End Property
	
		''' <summary>
		''' The only foreign-key attribute here with allowDbNull set to True.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.Int32, _
		 ColumnDescription:="", _
		 ColumnName:="ConstantId", _
		 ColumnOrdinal:=0, _
		 ColumnSize:=4, _
		 IsUnique:=False, _
		 IsKey:=False, _
		 allowDbNull:=True, _
		 IsIdentity:=False, _
		 IsAutoIncrement:=False, _
		 DataTypeName:=Nothing, _
		 DataType:=GetType(Int32), _
		 IsPrimaryKey:=False, _
		 hasDefaultValue:=False, _
		 DefaultValue:=Nothing, _
		 IsReadOnly:=False, _
		 IsForeignKey:=True, _
		 FkColumnName:="ConstantId", _
		 FkTableName:="p_Constant", _
		 NumericPrecision:=10, _
		 NumericScale:=255, _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		 CoreDbType:="int" _
		)> _
		Public Overridable Property ConstantId() As System.Nullable(Of Int32)
			Get
				Return Me._ConstantId
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				Me._ConstantId = value
			End Set
		End Property
	
		''' <summary>
		''' Nullable varchar 255. Nothing and an empty string are distinct values in the field, and
		''' the setter stores whichever one it receives.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.String, _
		 ColumnDescription:="", _
		 ColumnName:="Remarks", _
		 ColumnOrdinal:=0, _
		 ColumnSize:=255, _
		 IsUnique:=False, _
		 IsKey:=False, _
		 allowDbNull:=True, _
		 IsIdentity:=False, _
		 IsAutoIncrement:=False, _
		 DataTypeName:=Nothing, _
		 DataType:=GetType(String), _
		 IsPrimaryKey:=False, _
		 hasDefaultValue:=False, _
		 DefaultValue:=Nothing, _
		 IsReadOnly:=False, _
		 IsForeignKey:=False, _
		 FkColumnName:=Nothing, _
		 FkTableName:=Nothing, _
		 NumericPrecision:=255, _
		 NumericScale:=255, _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
		 CoreDbType:="varchar" _
		)> _
		Public Overridable Property Remarks() As String
			Get
				Return Me._Remarks
			End Get
			Set(ByVal value As String)
				Me._Remarks = value
			End Set
		End Property
	
		''' <summary>
		''' CreatedBy and LastModifiedBy are plain nullable ints with no foreign-key link declared,
		''' unlike the three key columns above.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.Int32, _
		 ColumnDescription:="", _
		 ColumnName:="CreatedBy", _
		 ColumnOrdinal:=0, _
		 ColumnSize:=4, _
		 IsUnique:=False, _
		 IsKey:=False, _
		 allowDbNull:=True, _
		 IsIdentity:=False, _
		 IsAutoIncrement:=False, _
		 DataTypeName:=Nothing, _
		 DataType:=GetType(Int32), _
		 IsPrimaryKey:=False, _
		 hasDefaultValue:=False, _
		 DefaultValue:=Nothing, _
		 IsReadOnly:=False, _
		 IsForeignKey:=False, _
		 FkColumnName:=Nothing, _
		 FkTableName:=Nothing, _
		 NumericPrecision:=10, _
		 NumericScale:=255, _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		 CoreDbType:="int" _
		)> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
			Get
				Return Me._CreatedBy
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				Me._CreatedBy = value
			End Set
		End Property
	
		''' <summary>
		''' The only column in this class whose metadata sets hasDefaultValue to True.
		''' LastModifiedOn, which is otherwise identical, declares no default.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.DateTime, _
		 ColumnDescription:="", _
		 ColumnName:="CreatedOn", _
		 ColumnOrdinal:=0, _
		 ColumnSize:=8, _
		 IsUnique:=False, _
		 IsKey:=False, _
		 allowDbNull:=True, _
		 IsIdentity:=False, _
		 IsAutoIncrement:=False, _
		 DataTypeName:=Nothing, _
		 DataType:=GetType(DateTime), _
		 IsPrimaryKey:=False, _
		 hasDefaultValue:=True, _
		 DefaultValue:=0, _
		 IsReadOnly:=False, _
		 IsForeignKey:=False, _
		 FkColumnName:=Nothing, _
		 FkTableName:=Nothing, _
		 NumericPrecision:=23, _
		 NumericScale:=3, _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
		 CoreDbType:="datetime" _
		)> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				' A value assigned here is returned unchanged. Nothing in this class fills in a
				' creation time.
				Return Me._CreatedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				Me._CreatedOn = value
			End Set
		End Property
	
		''' <summary>
		''' Mirrors CreatedBy: a nullable int with no key or default declared.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.Int32, _
		 ColumnDescription:="", _
		 ColumnName:="LastModifiedBy", _
		 ColumnOrdinal:=0, _
		 ColumnSize:=4, _
		 IsUnique:=False, _
		 IsKey:=False, _
		 allowDbNull:=True, _
		 IsIdentity:=False, _
		 IsAutoIncrement:=False, _
		 DataTypeName:=Nothing, _
		 DataType:=GetType(Int32), _
		 IsPrimaryKey:=False, _
		 hasDefaultValue:=False, _
		 DefaultValue:=Nothing, _
		 IsReadOnly:=False, _
		 IsForeignKey:=False, _
		 FkColumnName:=Nothing, _
		 FkTableName:=Nothing, _
		 NumericPrecision:=10, _
		 NumericScale:=255, _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
		 CoreDbType:="int" _
		)> _
		Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
			Get
				Return Me._LastModifiedBy
			End Get
			Set(ByVal value As System.Nullable(Of Int32))
				Me._LastModifiedBy = value
			End Set
		End Property
	
		''' <summary>
		''' Shares the datetime precision and scale of CreatedOn but declares no default. It stays
		''' Nothing unless a caller sets it.
		''' </summary>
		<AdDbColumnInfoAttribute( _
		DbType:=DbType.DateTime, _
		 ColumnDescription:="", _
		 ColumnName:="LastModifiedOn", _
		 ColumnOrdinal:=0, _
		 ColumnSize:=8, _
		 IsUnique:=False, _
		 IsKey:=False, _
		 allowDbNull:=True, _
		 IsIdentity:=False, _
		 IsAutoIncrement:=False, _
		 DataTypeName:=Nothing, _
		 DataType:=GetType(DateTime), _
		 IsPrimaryKey:=False, _
		 hasDefaultValue:=False, _
		 DefaultValue:=Nothing, _
		 IsReadOnly:=False, _
		 IsForeignKey:=False, _
		 FkColumnName:=Nothing, _
		 FkTableName:=Nothing, _
		 NumericPrecision:=23, _
		 NumericScale:=3, _
		 ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
		 CoreDbType:="datetime" _
		)> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn
			End Get
			Set(ByVal value As System.Nullable(Of DateTime))
				' Stores the value without comparing it to CreatedOn, so no ordering between the
				' two timestamps is enforced here.
				Me._LastModifiedOn = value
			End Set
		End Property
	
	End Class 

End Namespace 
