' Holds one record that links an account head to a method master entry, plus who created and last
' modified it and when. Each of the seven values sits in a private Nullable field behind an
' Overridable property, and an attribute on each property describes its database column: type,
' size, key and foreign-key links, and nullability. Callers fill an instance through either
' constructor or the setters. None of the members validates values or raises errors.
Namespace Model
  Public Class c_NPAMethodMapping
	 ''' <summary>
	 ''' Leaves every field at Nothing, so each property's HasValue is False until assigned.
	 ''' </summary>
	 Public Sub New()
	 End Sub
	 ''' <summary>
	 ''' Copies the seven arguments into their fields in declaration order, unchecked; for example
	 ''' New(Nothing, 5, 2, Nothing, Nothing, Nothing, Nothing) yields AccountHeadId 5,
	 ''' NPAMethodMasterId 2 and every other property Nothing.
	 ''' </summary>
	 Public Sub New(ByVal npamethodmappingid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal npamethodmasterid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
		 _NPAMethodMappingId = npamethodmappingid
		 _AccountHeadId = accountheadid
		 _NPAMethodMasterId = npamethodmasterid
		 _CreatedBy = createdby
		 _CreatedOn = createdon
		 _LastModifiedBy = lastmodifiedby
		 _LastModifiedOn = lastmodifiedon
	 End Sub
#Region "Scalar Properties"
	 Private _NPAMethodMappingId As System.Nullable(Of Integer)
	 ''' <summary>
	 ''' The attribute marks this column as the primary key, identity, auto-increment and read-only.
	 ''' The setter below has no guard, so this class does not stop code from assigning the key.
	 ''' </summary>
	 <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="NPAMethodMappingId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	 Public Overridable Property NPAMethodMappingId() As System.Nullable(Of Integer)
		 Get
			 Return _NPAMethodMappingId
		 End Get
		 Set(ByVal value As System.Nullable(Of Integer))
			 _NPAMethodMappingId = value
		 End Set
	 End Property
	 Private _AccountHeadId As System.Nullable(Of Integer)
	 ''' <summary>
	 ''' Described as a non-null foreign key to AccountHeadId in g_AccountHead. The property type
	 ''' still allows Nothing, so an instance can hold a value the described column rejects, and
	 ''' this class does not check it.
	 ''' </summary>
	 <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	 Public Overridable Property AccountHeadId() As System.Nullable(Of Integer)
		 Get
			 Return _AccountHeadId
		 End Get
		 Set(ByVal value As System.Nullable(Of Integer))
			 _AccountHeadId = value
		 End Set
	 End Property
	 Private _NPAMethodMasterId As System.Nullable(Of Integer)
	 ''' <summary>
	 ''' Described as a non-null foreign key to NPAMethodMasterId in c_NPAMethodMaster, with the
	 ''' same gap as AccountHeadId: Nothing is accepted here even though the column metadata
	 ''' disallows null.
	 ''' </summary>
	 <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="NPAMethodMasterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="NPAMethodMasterId", FkTableName:="c_NPAMethodMaster", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	 Public Overridable Property NPAMethodMasterId() As System.Nullable(Of Integer)
		 Get
			 Return _NPAMethodMasterId
		 End Get
		 Set(ByVal value As System.Nullable(Of Integer))
			 _NPAMethodMasterId = value
		 End Set
	 End Property
	 ''' <summary>
	 ''' The audit fields allow null in both the class and the column metadata. Nothing in this
	 ''' class fills them in, so creators must set them explicitly.
	 ''' </summary>
	 Private _CreatedBy As System.Nullable(Of Integer)
	 <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	 Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		 Get
			 Return _CreatedBy
		 End Get
		 Set(ByVal value As System.Nullable(Of Integer))
			 _CreatedBy = value
		 End Set
	 End Property
	 Private _CreatedOn As System.Nullable(Of DateTime)
	 ''' <summary>
	 ''' The column is described as SQL datetime via SqlDateTime, whose range starts in 1753 and is
	 ''' narrower than .NET DateTime. A value such as DateTime.MinValue fits this property but not
	 ''' that column type.
	 ''' </summary>
	 <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	 Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		 Get
			 Return _CreatedOn
		 End Get
		 Set(ByVal value As System.Nullable(Of DateTime))
			 _CreatedOn = value
		 End Set
	 End Property
	 ''' <summary>
	 ''' Changing any other property does not touch this field or LastModifiedOn, so the
	 ''' modification stamp stays stale unless callers update it themselves.
	 ''' </summary>
	 Private _LastModifiedBy As System.Nullable(Of Integer)
	 <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	 Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		 Get
			 Return _LastModifiedBy
		 End Get
		 Set(ByVal value As System.Nullable(Of Integer))
			 _LastModifiedBy = value
		 End Set
	 End Property
	 Private _LastModifiedOn As System.Nullable(Of DateTime)
	 ''' <summary>
	 ''' Same datetime column description and range limit as CreatedOn. Nothing here orders it
	 ''' against CreatedOn, so a modification time earlier than the creation time is accepted.
	 ''' </summary>
	 <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	 Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		 Get
			 Return _LastModifiedOn
		 End Get
		 Set(ByVal value As System.Nullable(Of DateTime))
			 _LastModifiedOn = value
		 End Set
	 End Property
#End Region
  End Class
End Namespace
