' Holds one inventory register row as a plain data class whose properties mirror the columns of a
' database table. Each property carries an AdDbColumnInfo attribute that records the column's
' name, database type, size, nullability and key or foreign-key details. Values arrive either
' through the full constructor, which copies fifteen arguments into the matching properties, or
' through the empty constructor followed by the property setters. Nothing in the class reads or
' checks the values, so the attribute arguments are the only place the column rules are written.
Namespace Model
Public Class i_InventoryRegister

#Region "Get/Set Properties"
	''' <summary>
	''' The attribute marks this column as the identity, auto-increment, read-only primary key, so
	''' the database generates the number. The property still has a public setter, so nothing here
	''' stops a caller from assigning it.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="InventoryRegisterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Overridable Property InventoryRegisterId As Nullable(Of Integer)
	
	''' <summary>
	''' The attribute allows null for this datetime column, so Nothing is a legal value for the
	''' transaction date.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Overridable Property TransactionDate As Nullable(Of Date)
	
	''' <summary>
	''' The attribute sets AllowDbNull to False, yet the property type is Nullable(Of Integer). The
	''' class does not enforce the not-null rule, so a Nothing left here is only caught wherever the
	''' row is written. The same holds for the other columns marked AllowDbNull False.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ModeOfTransaction", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Overridable Property ModeOfTransaction As Nullable(Of Integer)
	
	''' <summary>
	''' This column is a required int, like ModeOfTransaction. It has no foreign key in the
	''' attribute, so the class does not limit which integers are valid.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TransactionType", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Overridable Property TransactionType As Nullable(Of Integer)
	
	''' <summary>
	''' This is a required foreign key to the OrgElementId column of g_OrgElement. Any value stored
	''' must exist in that table for the row to save.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Overridable Property OrgElementId As Nullable(Of Integer)
	
	''' <summary>
	''' This foreign key points to g_OrgElementDepartment. Unlike OrgElementId, the attribute allows
	''' null, so a row may have no department.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementDepartmentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementDepartmentId", FkTableName:="g_OrgElementDepartment", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Overridable Property OrgElementDepartmentId As Nullable(Of Integer)
	
	''' <summary>
	''' This bit column maps to Boolean. It is marked not-null in the attribute, so True or False is
	''' expected even though the property type admits Nothing.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="Type", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
	Overridable Property Type As Nullable(Of Boolean)
	
	''' <summary>
	''' The attribute caps this varchar column at 255 characters. The setter does not trim or check
	''' length, so longer text is passed on unchanged.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
	Overridable Property Remarks As String
	
	''' <summary>
	''' This is a required int column with no foreign key recorded, unlike the organisation columns
	''' above.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="GroupId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Overridable Property GroupId As Nullable(Of Integer)
	
	''' <summary>
	''' The attribute describes a char column of size 1, so only a single character fits. The
	''' property is a String of any length.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PurchaseFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
	Overridable Property PurchaseFlag As String
	
	''' <summary>
	''' This nullable foreign key points to i_ItemPurchase. The attribute spells the target column
	''' as ItempurchaseId, so any code that compares these names has to ignore case.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ItemPurchaseId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ItempurchaseId", FkTableName:="i_ItemPurchase", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Overridable Property ItemPurchaseId As Nullable(Of Integer)
	
	''' <summary>
	''' The audit columns start here. All four are nullable in the attribute and are set only by
	''' whoever builds the object.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Overridable Property CreatedBy As Nullable(Of Integer)
	
	''' <summary>
	''' This is the only column whose attribute sets HasDefaultValue to True, so the database
	''' supplies a value when none is written.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Overridable Property CreatedOn As Nullable(Of Date)
	
	''' <summary>
	''' This is the modifier id, the counterpart of CreatedBy, and it is nullable.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
	Overridable Property LastModifiedBy As Nullable(Of Integer)
	
	''' <summary>
	''' This is the modification timestamp. Unlike CreatedOn, it has no default in the attribute.
	''' </summary>
	<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
	Overridable Property LastModifiedOn As Nullable(Of Date)
	
#End Region
	
#Region "Public Constructors"
	''' <summary>
	''' The empty constructor leaves every property Nothing. A caller sets the properties one at a
	''' time afterwards.
	''' </summary>
	Public Sub New()
	
	End Sub
	''' <summary>
	''' The arguments follow the same order as the property declarations. Swapping two arguments of
	''' the same type, such as two Nullable(Of Integer), compiles silently but stores values in the
	''' wrong columns.
	''' </summary>
	Public Sub New(ByVal inventoryregisterid As Nullable(Of Integer), ByVal transactiondate As Nullable(Of Date), ByVal modeoftransaction As Nullable(Of Integer), ByVal transactiontype As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal orgelementdepartmentid As Nullable(Of Integer), ByVal type As Nullable(Of Boolean), ByVal remarks As String, ByVal groupid As Nullable(Of Integer), ByVal purchaseflag As String, ByVal itempurchaseid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
		' Each parameter differs from its property only in letter case, and Visual Basic ignores
		' case. Without the Me prefix, the parameter name would shadow the property and the line
		' would assign the parameter to itself, leaving the property Nothing.
		Me.InventoryRegisterId = inventoryregisterid
		Me.TransactionDate = transactiondate
		Me.ModeOfTransaction = modeoftransaction
		Me.TransactionType = transactiontype
		Me.OrgElementId = orgelementid
		Me.OrgElementDepartmentId = orgelementdepartmentid
		' The parameter named type is not the Type keyword here. It shadows the property, so
		' Me.Type is what reaches the Boolean column.
		Me.Type = type
		Me.Remarks = remarks
		Me.GroupId = groupid
		' The string is stored as given. Nothing here enforces the single-character size that the
		' attribute records.
		Me.PurchaseFlag = purchaseflag
		Me.ItemPurchaseId = itempurchaseid
		Me.CreatedBy = createdby
		Me.CreatedOn = createdon
		Me.LastModifiedBy = lastmodifiedby
		Me.LastModifiedOn = lastmodifiedon
	End Sub
#End Region

End Class
End Namespace
