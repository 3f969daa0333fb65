' Holds one row of dormant-history data for an account as a plain in-memory object, with one
' nullable field and one matching property per database column. Each property carries an
' AdDbColumnInfoAttribute that records the column's name, database type, size, nullability and key
' or foreign-key role, so code that reads the attribute can map the object to the table. Objects
' are built either empty and then filled property by property, or all at once through the full
' constructor. No method checks values or keeps fields consistent with one another, so every rule
' lives in the attributes or in the calling code.
Namespace Model

''' <summary>
''' All properties are Overridable and the backing fields are Private, so a derived class can change
''' how a value is read or stored, but it must reach the stored value through the base property.
''' </summary>
Public Class b_DormantHistory

        ''' <summary>
        ''' Backing fields use nullable types so that Nothing can stand for "not loaded" or a
        ''' database NULL, even for columns whose attribute sets AllowDbNull to False.
        ''' </summary>
        Private _DormantHistoryId As Integer?
        Private _AccountId As Integer?
        Private _DormantDate As DateTime?
        Private _LastTransactionDate As DateTime?
        Private _DormantStatus As Integer?
        Private _Amount As Decimal?
        Private _OpenCloseDate As DateTime?
        Private _CreatedBy As Integer?
        Private _CreatedOn As DateTime?
        Private _LastModifiedBy As Integer?
        Private _LastModifiedOn As DateTime?

        ''' <summary>
        ''' Leaves every field as Nothing, so an object made this way has no values until each
        ''' property is set.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Arguments are positional and five of them share the type Integer?, so passing createdby
        ''' where accountid belongs still compiles; check the order against the parameter names when
        ''' calling.
        ''' </summary>
        Public Sub New(ByVal dormanthistoryid As Integer?, ByVal accountid As Integer?, ByVal dormantdate As DateTime?, ByVal lasttransactiondate As DateTime?, ByVal dormantstatus As Integer?, ByVal amount As Decimal?, ByVal openclosedate As DateTime?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
        
            ' Each argument is copied straight into its field with no validation, so Nothing
            ' passed here stays Nothing.
            _DormantHistoryId = dormanthistoryid
            _AccountId = accountid
            _DormantDate = dormantdate
            _LastTransactionDate = lasttransactiondate
            _DormantStatus = dormantstatus
            _Amount = amount
            _OpenCloseDate = openclosedate
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' The attribute marks this column as primary key, identity, auto-increment and read-only,
        ''' so its value is expected to come from the database rather than from the caller.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DormantHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property DormantHistoryId as Integer?
        	Get
        		Return _DormantHistoryId
        	End Get
        	Set(ByVal value as Integer?)
        		' The setter does not enforce the IsReadOnly flag on the attribute, so code can
        		' still assign an id in memory.
        		_DormantHistoryId = value
        	End Set
        End Property
        ''' <summary>
        ''' The attribute records a foreign key to the AccountId column of b_Account, and the column
        ''' does not allow nulls, so a stored row is expected to name an existing account.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property AccountId as Integer?
        	Get
        		Return _AccountId
        	End Get
        	Set(ByVal value as Integer?)
        		_AccountId = value
        	End Set
        End Property
        ''' <summary>
        ''' The column is a non-null SQL datetime of 8 bytes, while the property type still accepts
        ''' Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="DormantDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property DormantDate as DateTime?
        	Get
        		Return _DormantDate
        	End Get
        	Set(ByVal value as DateTime?)
        		_DormantDate = value
        	End Set
        End Property
        ''' <summary>
        ''' Like DormantDate, this column is a non-null datetime, and nothing here relates its value
        ''' to DormantDate.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastTransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property LastTransactionDate as DateTime?
        	Get
        		Return _LastTransactionDate
        	End Get
        	Set(ByVal value as DateTime?)
        		_LastTransactionDate = value
        	End Set
        End Property
        ''' <summary>
        ''' A plain integer column: no enumeration or constant list is defined in this class, so the
        ''' meaning of each status value is fixed elsewhere.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DormantStatus", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property DormantStatus as Integer?
        	Get
        		Return _DormantStatus
        	End Get
        	Set(ByVal value as Integer?)
        		_DormantStatus = value
        	End Set
        End Property
        ''' <summary>
        ''' Stored as SQL money with SqlMoney as the provider type, and held here as Decimal?.
        ''' Decimal can carry more precision than money, so digits beyond the column's scale may not
        ''' survive a round trip.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Amount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
        Public Overridable Property Amount as Decimal?
        	Get
        		Return _Amount
        	End Get
        	Set(ByVal value as Decimal?)
        		_Amount = value
        	End Set
        End Property
        ''' <summary>
        ''' First column in this class whose attribute allows nulls, so Nothing here corresponds to
        ''' a genuine NULL in the table.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="OpenCloseDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property OpenCloseDate as DateTime?
        	Get
        		Return _OpenCloseDate
        	End Get
        	Set(ByVal value as DateTime?)
        		_OpenCloseDate = value
        	End Set
        End Property
        ''' <summary>
        ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are the four audit columns, and
        ''' their attributes all allow nulls.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property CreatedBy as Integer?
        	Get
        		Return _CreatedBy
        	End Get
        	Set(ByVal value as Integer?)
        		' Nothing in this class fills the audit fields automatically, so they keep
        		' whatever the constructor or caller gave them.
        		_CreatedBy = value
        	End Set
        End Property
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property CreatedOn as DateTime?
        	Get
        		Return _CreatedOn
        	End Get
        	Set(ByVal value as DateTime?)
        		_CreatedOn = value
        	End Set
        End Property
        ''' <summary>
        ''' Holds an integer identifier like CreatedBy, and it has no foreign-key entry in its
        ''' attribute.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property LastModifiedBy as Integer?
        	Get
        		Return _LastModifiedBy
        	End Get
        	Set(ByVal value as Integer?)
        		_LastModifiedBy = value
        	End Set
        End Property
        ''' <summary>
        ''' A datetime column that allows nulls. Setting other properties does not update it, so it
        ''' changes only when assigned directly.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property LastModifiedOn as DateTime?
        	Get
        		Return _LastModifiedOn
        	End Get
        	Set(ByVal value as DateTime?)
        		' Stores the value unchanged. Any time-zone or precision handling for the datetime
        		' column is left to the code that writes it to the database.
        		_LastModifiedOn = value
        	End Set
        End Property
		
End Class

End Namespace
