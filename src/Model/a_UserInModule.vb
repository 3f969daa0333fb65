Namespace Model
   ''' <summary>
   ''' Holds one row that links a user to a module, plus who created and last changed that link and
   ''' when. Each property carries an attribute describing its database column, while the backing
   ''' fields hold only the current values.
   ''' </summary>
   Public Class a_UserInModule
		''' <summary>
		''' Every field is Nullable, so a freshly built object can leave any value unset, including
		''' those whose column attribute says AllowDbNull is FALSE.
		''' </summary>
		Private _UserInModuleId as System.Nullable(Of Decimal)
		''' <summary>
		''' Refers to a user by a Decimal id. The column metadata points to a_User.UserId with
		''' precision 18 and scale 0, meaning whole numbers only.
		''' </summary>
		Private _UserId as System.Nullable(Of Decimal)
		''' <summary>
		''' Refers to a module by an Integer id, matching the int column that the attribute ties to
		''' a_Module.ModuleId.
		''' </summary>
		Private _ModuleId as System.Nullable(Of Integer)
		Private _CreatedBy as System.Nullable(Of Integer)
		Private _CreatedOn as System.Nullable(Of System.datetime)
		Private _LastModifyBy as System.Nullable(Of Integer)
		Private _LastModifiedOn as System.Nullable(Of System.datetime)
      
       ''' <summary>
       ''' Leaves every field as Nothing, so the object can be filled property by property.
       ''' </summary>
       Public Sub New()

       End Sub

       ''' <summary>
       ''' Arguments are positional and several share a type: two are Decimal, and three are
       ''' Integer. Swapping moduleid and createdby, for example, still compiles and silently stores
       ''' each value in the other field.
       ''' </summary>
       Public Sub New( _
            ByVal userinmoduleid As System.Nullable(Of Decimal), _
      		ByVal userid As System.Nullable(Of Decimal), _
      		ByVal moduleid As System.Nullable(Of Integer), _
      		ByVal createdby As System.Nullable(Of Integer), _
      		ByVal createdon As System.Nullable(Of System.datetime), _
      		ByVal lastmodifyby As System.Nullable(Of Integer), _
      		ByVal lastmodifiedon As System.Nullable(Of System.datetime) _
      	)
            ' Each argument is copied straight into its field without checks, so Nothing or
            ' out-of-range values are kept as given.
            _UserInModuleId = userinmoduleid
            _UserId = userid
            _ModuleId = moduleid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifyBy = lastmodifyby
            _LastModifiedOn = lastmodifiedon
      	End Sub
      	
      	
      	
      	''' <summary>
      	''' The attribute marks this column as identity, auto-increment, primary key and read-only.
      	''' The property itself still has a public setter, so nothing here stops code from assigning
      	''' it.
      	''' </summary>
      	<AdDbColumnInfoAttribute(DbType:=  System.Data.DbType.Decimal  , ColumnDescription:= "", ColumnName:= "UserInModuleId", ColumnOrdinal:= 0, ColumnSize:= 17, IsUnique:= FALSE, IsKey:= FALSE, AllowDbNull:= FALSE, IsIdentity:= TRUE, IsAutoIncrement:= TRUE, DataTypeName:= Nothing, DataType:= GetType(Decimal), IsPrimaryKey:= TRUE, HasDefaultValue:= FALSE, DefaultValue:= Nothing, IsReadOnly:= TRUE, IsForeignKey:= FALSE, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 18, NumericScale:= 0, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:= "numeric" )> _
		Public Overridable Property UserInModuleId() As System.Nullable(Of Decimal)
			Get
				' Returns Nothing until the value is set, either through the constructor or the
				' setter.
				Return _UserInModuleId
			End Get
			Set
			    _UserInModuleId = Value
			End Set
		End Property
		
		''' <summary>
		''' Marked as a foreign key and not nullable in the column metadata, but the Nullable type
		''' still accepts Nothing here.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=  System.Data.DbType.Decimal  , ColumnDescription:= "", ColumnName:= "UserId", ColumnOrdinal:= 0, ColumnSize:= 17, IsUnique:= FALSE, IsKey:= FALSE, AllowDbNull:= FALSE, IsIdentity:= FALSE, IsAutoIncrement:= FALSE, DataTypeName:= Nothing, DataType:= GetType(Decimal), IsPrimaryKey:= FALSE, HasDefaultValue:= FALSE, DefaultValue:= Nothing, IsReadOnly:= FALSE, IsForeignKey:= TRUE, FkColumnName:= "UserId", FkTableName:= "a_User", NumericPrecision:= 18, NumericScale:= 0, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:= "numeric" )> _
		Public Overridable Property UserId() As System.Nullable(Of Decimal)
			Get
				Return _UserId
			End Get
			Set
			    ' Any Decimal is stored, including fractional ones, even though the column scale
			    ' of 0 only allows whole numbers.
			    _UserId = Value
			End Set
		End Property
		
		''' <summary>
		''' The metadata gives an Int32 column of size 4 that must not be null and is a foreign key
		''' to the module table.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=  System.Data.DbType.Int32  , ColumnDescription:= "", ColumnName:= "ModuleId", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= FALSE, IsKey:= FALSE, AllowDbNull:= FALSE, IsIdentity:= FALSE, IsAutoIncrement:= FALSE, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= FALSE, HasDefaultValue:= FALSE, DefaultValue:= Nothing, IsReadOnly:= FALSE, IsForeignKey:= TRUE, FkColumnName:="ModuleId", FkTableName:="a_Module", NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:= "int" )> _
		Public Overridable Property ModuleId() As System.Nullable(Of Integer)
			Get
				Return _ModuleId
			End Get
			Set
			    _ModuleId = Value
			End Set
		End Property
		
		''' <summary>
		''' The creator is kept as an Integer, unlike the Decimal user id above, so the two cannot
		''' be assigned to each other without a conversion.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=  System.Data.DbType.Int32  , ColumnDescription:= "", ColumnName:= "CreatedBy", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= FALSE, IsKey:= FALSE, AllowDbNull:= TRUE, IsIdentity:= FALSE, IsAutoIncrement:= FALSE, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= FALSE, HasDefaultValue:= FALSE, DefaultValue:= Nothing, IsReadOnly:= FALSE, IsForeignKey:= FALSE, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:= "int" )> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set
			    _CreatedBy = Value
			End Set
		End Property
		
		''' <summary>
		''' The column uses the SQL datetime type, which has a narrower range and coarser precision
		''' than .NET DateTime, so a stored value may come back slightly different.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=  System.Data.DbType.DateTime  , ColumnDescription:= "", ColumnName:= "CreatedOn", ColumnOrdinal:= 0, ColumnSize:= 8, IsUnique:= FALSE, IsKey:= FALSE, AllowDbNull:= TRUE, IsIdentity:= FALSE, IsAutoIncrement:= FALSE, DataTypeName:= Nothing, DataType:= GetType(DateTime), IsPrimaryKey:= FALSE, HasDefaultValue:= FALSE, DefaultValue:= Nothing, IsReadOnly:= FALSE, IsForeignKey:= FALSE, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 23, NumericScale:= 3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:= "datetime" )> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set
			    ' Stored exactly as given, with no check of its kind or range.
			    _CreatedOn = Value
			End Set
		End Property
		
		''' <summary>
		''' Nullable in both the type and the column metadata, so Nothing is a valid state here, for
		''' example on a row that has never been changed.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=  System.Data.DbType.Int32  , ColumnDescription:= "", ColumnName:= "LastModifyBy", ColumnOrdinal:= 0, ColumnSize:= 4, IsUnique:= FALSE, IsKey:= FALSE, AllowDbNull:= TRUE, IsIdentity:= FALSE, IsAutoIncrement:= FALSE, DataTypeName:= Nothing, DataType:= GetType(Integer), IsPrimaryKey:= FALSE, HasDefaultValue:= FALSE, DefaultValue:= Nothing, IsReadOnly:= FALSE, IsForeignKey:= FALSE, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 10, NumericScale:= 255, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:= "int" )> _
		Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)
			Get
				Return _LastModifyBy
			End Get
			Set
			    _LastModifyBy = Value
			End Set
		End Property
		
		''' <summary>
		''' Same datetime column rules as CreatedOn. The two timestamps are set independently, and
		''' nothing here keeps this one from being earlier than CreatedOn.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=  System.Data.DbType.DateTime  , ColumnDescription:= "", ColumnName:= "LastModifiedOn", ColumnOrdinal:= 0, ColumnSize:= 8, IsUnique:= FALSE, IsKey:= FALSE, AllowDbNull:= TRUE, IsIdentity:= FALSE, IsAutoIncrement:= FALSE, DataTypeName:= Nothing, DataType:= GetType(DateTime), IsPrimaryKey:= FALSE, HasDefaultValue:= FALSE, DefaultValue:= Nothing, IsReadOnly:= FALSE, IsForeignKey:= FALSE, FkColumnName:= Nothing, FkTableName:= Nothing, NumericPrecision:= 23, NumericScale:= 3, ProviderSpecificDataType:= GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:= "datetime" )> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set
			    ' Overridable, so a subclass may replace this setter, for example to stamp the
			    ' time on every change.
			    _LastModifiedOn = Value
			End Set
		End Property
		
	End Class
End Namespace
