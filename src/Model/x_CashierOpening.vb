' Holds one cashier-opening row as nullable in-memory fields, and pairs each field with an
' AdDbColumnInfo attribute that records its column name, database type, size, nullability, and key
' or foreign-key details. Values come in through the parameterised constructor, which fills every
' backing field in one call, or through the individual property setters, and they go out through
' the getters. No member validates, computes or shares state. Each property reads and writes only
' its own private field.
Namespace Model
''' <summary>
''' Every property is Overridable, so a derived class can change get or set behaviour. Neither
''' constructor goes through those properties.
''' </summary>
Public Class x_CashierOpening
#Region "Constructors"
		''' <summary>
		''' Default Constructor
		''' </summary>
		Public Sub New()           	
			
		End Sub
		
		''' <summary>
		''' Parameterised Constructor
		''' </summary>
		Public Sub New(ByVal cashieropeningid As System.Int32?, ByVal cashierid As System.Int32?, ByVal denominationid As System.Int32?, ByVal orgelementid As System.Int32?, ByVal quantity As System.Int32?, ByVal createdby As System.Int32?, ByVal createdon As DateTime?, ByVal lastmodifiedby As System.Int32?, ByVal lastmodifiedon As DateTime?)
			' The arguments are written straight to the backing fields rather than through the
			' properties, so an overriding setter in a derived class does not run during
			' construction. Any argument may be Nothing: passing Nothing for quantity leaves
			' Quantity.HasValue False, exactly as the default constructor does for every field.
			Me._CashierOpeningId = cashieropeningid
			Me._CashierId = cashierid
			Me._DenominationId = denominationid
			Me._OrgElementId = orgelementid
			Me._Quantity = quantity
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub 
#End Region

#Region "Class Properties"
		''' <summary>
		''' This stays Nothing until it is assigned, which is the usual state for a new object
		''' before an identity is known.
		''' </summary>
		Private _CashierOpeningId As System.Int32?
		''' <summary>
		''' Auto generated identity
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CashierOpeningId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CashierOpeningId() As System.Int32?
			Get		        			           			
				' The getter returns the raw nullable value, so callers must check HasValue before
				' reading Value on an object that has not been given an id.
				Return Me._CashierOpeningId		
			End Get
			Set(ByVal value As System.Int32?)
				' The attribute marks this column as identity, auto-increment, primary key and
				' read-only, but the setter still accepts any value, including Nothing.
				_CashierOpeningId = value
			End Set
		End Property
		
		''' <summary>
		''' Size:4
		''' </summary>
		Private _CashierId As System.Int32?
		''' <summary>
		''' Size:4
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CashierId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CashierId() As System.Int32?
			Get		        			           			
				' The attribute declares this column with AllowDbNull False, but the property type
				' is nullable, so the object can hold Nothing here.
				Return Me._CashierId		
			End Get
			Set(ByVal value As System.Int32?)
				' The setter stores the value as given, with no range or existence check.
				_CashierId = value
			End Set
		End Property
		
		''' <summary>
		''' Size:4
		''' </summary>
		Private _DenominationId As System.Int32?
		''' <summary>
		''' Size:4
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DenominationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DenominationId", FkTableName:="x_Denomination", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property DenominationId() As System.Int32?
			Get		        			           			
				' The attribute names x_Denomination and its DenominationId column as the
				' foreign-key target. Only the id is held here, not a loaded denomination object.
				Return Me._DenominationId		
			End Get
			Set(ByVal value As System.Int32?)
				' Changing this id does not touch any other field. Quantity keeps its value when
				' the denomination changes.
				_DenominationId = value
			End Set
		End Property
		
		''' <summary>
		''' Size:4
		''' </summary>
		Private _OrgElementId As System.Int32?
		''' <summary>
		''' Size:4
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property OrgElementId() As System.Int32?
			Get		        			           			
				' The attribute points this id at the OrgElementId column of g_OrgElement. Like
				' the other key fields, it is marked not null in the metadata but nullable in the
				' type.
				Return Me._OrgElementId		
			End Get
			Set(ByVal value As System.Int32?)
				' The setter is a plain assignment, so the object itself never confirms that the
				' referenced element exists.
				_OrgElementId = value
			End Set
		End Property
		
		''' <summary>
		''' Size:4
		''' </summary>
		Private _Quantity As System.Int32?
		''' <summary>
		''' Size:4
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Quantity", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property Quantity() As System.Int32?
			Get		        			           			
				' This is one of the fields marked AllowDbNull True, so Nothing here agrees with
				' the column metadata.
				Return Me._Quantity		
			End Get
			Set(ByVal value As System.Int32?)
				' No bounds are enforced, so zero and negative counts are stored unchanged.
				_Quantity = value
			End Set
		End Property
		
		''' <summary>
		''' Size:4
		''' </summary>
		Private _CreatedBy As System.Int32?
		''' <summary>
		''' Size:4
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As System.Int32?
			Get		        			           			
				' This audit field is not filled automatically. It holds whatever the constructor
				' or a caller supplied.
				Return Me._CreatedBy		
			End Get
			Set(ByVal value As System.Int32?)
				' Assigning CreatedBy leaves CreatedOn untouched. The two audit values are set
				' independently.
				_CreatedBy = value
			End Set
		End Property
		
		''' <summary>
		''' Size:8
		''' </summary>
		Private _CreatedOn As DateTime?
		''' <summary>
		''' Size:8
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As DateTime?
			Get		        			           			
				' The attribute maps this DateTime? to a datetime column with SqlDateTime as the
				' provider type, but the getter applies no conversion or rounding.
				Return Me._CreatedOn		
			End Get
			Set(ByVal value As DateTime?)
				' Any DateTime is accepted, including values below the SqlDateTime minimum,
				' because nothing here checks the range.
				_CreatedOn = value
			End Set
		End Property
		
		''' <summary>
		''' Size:4
		''' </summary>
		Private _LastModifiedBy As System.Int32?
		''' <summary>
		''' Size:4
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As System.Int32?
			Get		        			           			
				' Like CreatedBy, this is stored as given. Editing another property does not
				' update it.
				Return Me._LastModifiedBy		
			End Get
			Set(ByVal value As System.Int32?)
				' Setting LastModifiedBy does not stamp LastModifiedOn, so a caller must set both
				' to keep them consistent.
				_LastModifiedBy = value
			End Set
		End Property
		
		''' <summary>
		''' Size:8
		''' </summary>
		Private _LastModifiedOn As DateTime?
		''' <summary>
		''' Size:8
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As DateTime?
			Get     		        			           			
				' The getter returns Nothing until a modification time is supplied, which the
				' default constructor never does.
				Return Me._LastModifiedOn		
			End Get
			Set(ByVal value As DateTime?)
				' This is a plain assignment with no comparison against CreatedOn, so a
				' modification time earlier than the creation time is accepted.
				_LastModifiedOn = value
			End Set
		End Property
		
#End Region

End Class
End Namespace
