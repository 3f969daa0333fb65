' Holds one row shaped like the x_SavingProduct table as a plain in-memory object with eighteen
' properties. Each property has a private backing field and carries AdDbColumnInfoAttribute
' metadata naming its column, database type, size, and key or foreign-key links. The class has no
' logic of its own, and the attributes only take effect when something reads them by reflection.
' An instance is filled either through the empty constructor followed by setters, or through the
' full constructor that writes every field at once. Instances share no state, and no call order is
' required.
Namespace Model
	
	''' <summary>
	''' Every property is Overridable and nullable, and remarks is a String, which can already be
	''' Nothing. A fresh instance can therefore tell "not yet set" apart from a real 0, False or
	''' date. A derived class can override any getter or setter, but the full constructor below
	''' writes fields directly and does not go through those overrides.
	''' </summary>
	Public Class x_SavingProduct
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: Int32 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlInt32 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SavingProductId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property SavingProductId() As Nullable(Of Int32) 
            Get
                ' The attribute marks this column as the identity, auto-increment, read-only
                ' primary key, so the database supplies its value. The property still has a public
                ' setter, and the class does not stop callers from assigning it. After the empty
                ' constructor it stays Nothing until something sets it.
                Return _SavingProductId
            End Get
            Set(ByVal value As Nullable(Of Int32) )
                _SavingProductId = value
            End Set
        End Property
        ''' <summary>
        ''' Both constructors leave this field Nothing unless a value is passed in, so readers must
        ''' handle the Nothing case. The full constructor can also store Nothing here.
        ''' </summary>
        Private _SavingProductId As Nullable(Of Int32) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: Int32 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlInt32 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AccountHeadId() As Nullable(Of Int32) 
            Get
                ' The attribute records a foreign key to the AccountHeadId column of
                ' g_AccountHead. The class holds only the integer and never checks that a matching
                ' row exists. No related object is loaded, and any Int32 or Nothing is accepted.
                Return _AccountHeadId
            End Get
            Set(ByVal value As Nullable(Of Int32) )
                _AccountHeadId = value
            End Set
        End Property
        Private _AccountHeadId As Nullable(Of Int32) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: Int32 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlInt32 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AccountId() As Nullable(Of Int32) 
            Get
                ' The attribute records a foreign key to the AccountId column of b_Account. This
                ' property has the same Nullable(Of Int32) type as AccountHeadId, so assigning one
                ' to the other compiles silently. Care is needed when both are set from
                ' similar-looking sources.
                Return _AccountId
            End Get
            Set(ByVal value As Nullable(Of Int32) )
                _AccountId = value
            End Set
        End Property
        Private _AccountId As Nullable(Of Int32) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: DateTime 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlDateTime 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property FromDate() As Nullable(Of DateTime) 
            Get
                ' This maps to an SQL datetime column (precision 23, scale 3), which rounds to
                ' roughly 1/300 of a second. A .NET DateTime such as 10:00:00.001 may come back as
                ' 10:00:00.000 after a round trip. The attribute marks the column as not allowing
                ' null, but the property itself happily holds Nothing.
                Return _FromDate
            End Get
            Set(ByVal value As Nullable(Of DateTime) )
                _FromDate = value
            End Set
        End Property
        Private _FromDate As Nullable(Of DateTime) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: DateTime 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlDateTime 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property ToDate() As Nullable(Of DateTime) 
            Get
                ' The class ties ToDate to FromDate in no way. A range whose ToDate is earlier
                ' than FromDate is stored as given, so any ordering rule must be enforced by the
                ' caller or the database.
                Return _ToDate
            End Get
            Set(ByVal value As Nullable(Of DateTime) )
                _ToDate = value
            End Set
        End Property
        Private _ToDate As Nullable(Of DateTime) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: Decimal 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlMoney 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Product", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
		Public Overridable Property Product() As Nullable(Of Decimal) 
            Get
                ' This maps to an SQL money column (8 bytes, precision 19), which keeps four
                ' decimal places. A Decimal like 10.12345 is held exactly in this object but would
                ' round to 10.1235 once stored. .NET Decimal can also hold values beyond the money
                ' range, and the class does not reject them.
                Return _Product
            End Get
            Set(ByVal value As Nullable(Of Decimal) )
                _Product = value
            End Set
        End Property
        Private _Product As Nullable(Of Decimal) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: Int32 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlInt32 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ZoneFlag", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property ZoneFlag() As Nullable(Of Int32) 
            Get
                ' This is stored as a plain int rather than an enum. The class gives no meaning to
                ' particular values and accepts any Int32, including negatives, as well as
                ' Nothing.
                Return _ZoneFlag
            End Get
            Set(ByVal value As Nullable(Of Int32) )
                _ZoneFlag = value
            End Set
        End Property
        Private _ZoneFlag As Nullable(Of Int32) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: Boolean 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlBoolean 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="PostedFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property PostedFlag() As Nullable(Of Boolean) 
            Get
                ' Nullable(Of Boolean) has three states, Nothing, True and False, while the bit
                ' column is marked as not allowing null. A Nothing here has no column value of its
                ' own. The class leaves the choice of a default to whatever writes the row.
                Return _PostedFlag
            End Get
            Set(ByVal value As Nullable(Of Boolean) )
                _PostedFlag = value
            End Set
        End Property
        Private _PostedFlag As Nullable(Of Boolean) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: Boolean 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlBoolean 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="DoPostInterest", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property DoPostInterest() As Nullable(Of Boolean) 
            Get
                ' This flag is independent of PostedFlag in the class. Nothing links the two, so
                ' every combination of Nothing, True and False across both properties can be
                ' represented.
                Return _DoPostInterest
            End Get
            Set(ByVal value As Nullable(Of Boolean) )
                _DoPostInterest = value
            End Set
        End Property
        Private _DoPostInterest As Nullable(Of Boolean) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: Decimal 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlMoney 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="InterestAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
		Public Overridable Property InterestAmount() As Nullable(Of Decimal) 
            Get
                ' This is another money column, with the same four-decimal rounding and range
                ' limits as Product. The class does not derive it from InterestRate, Product or
                ' the dates; it holds whatever was last assigned.
                Return _InterestAmount
            End Get
            Set(ByVal value As Nullable(Of Decimal) )
                _InterestAmount = value
            End Set
        End Property
        Private _InterestAmount As Nullable(Of Decimal) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: Decimal 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlDecimal 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="InterestRate", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=4, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
		Public Overridable Property InterestRate() As Nullable(Of Decimal) 
            Get
                ' The attribute records numeric with precision 4 and scale 2, so the column fits
                ' values from -99.99 to 99.99. For example, 12.5 is stored as 12.50, and 12.345
                ' keeps only two decimals. A value of 100 has three integer digits and cannot fit,
                ' yet the property accepts it without complaint.
                Return _InterestRate
            End Get
            Set(ByVal value As Nullable(Of Decimal) )
                _InterestRate = value
            End Set
        End Property
        Private _InterestRate As Nullable(Of Decimal) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: DateTime 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlDateTime 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastInterestCreditDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastInterestCreditDate() As Nullable(Of DateTime) 
            Get
                ' This is the first of the columns whose attribute allows database null, so
                ' Nothing here corresponds directly to a null column value rather than a missing
                ' required one. The datetime rounding described for FromDate applies here too.
                Return _LastInterestCreditDate
            End Get
            Set(ByVal value As Nullable(Of DateTime) )
                _LastInterestCreditDate = value
            End Set
        End Property
        Private _LastInterestCreditDate As Nullable(Of DateTime) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: Int32 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlInt32 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Int32) 
            Get
                ' The attribute allows null and does not mark this column as a foreign key. The
                ' class therefore treats it as a bare integer with no link to another table.
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Int32) )
                _CreatedBy = value
            End Set
        End Property
        Private _CreatedBy As Nullable(Of Int32) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: DateTime 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlDateTime 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime) 
            Get
                ' Nothing in the class stamps this value automatically. It holds Nothing until a
                ' caller or the full constructor supplies a DateTime, and it is subject to the
                ' same datetime rounding as the other date columns.
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime) )
                _CreatedOn = value
            End Set
        End Property
        Private _CreatedOn As Nullable(Of DateTime) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: Int32 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlInt32 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As Nullable(Of Int32) 
            Get
                ' Like CreatedBy, this is a nullable int with no foreign-key link in its
                ' attribute. It is never updated by the class when another property changes.
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Int32) )
                _LastModifiedBy = value
            End Set
        End Property
        Private _LastModifiedBy As Nullable(Of Int32) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: DateTime 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlDateTime 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime) 
            Get
                ' Setting any other property does not touch this value. A caller that wants it to
                ' reflect the latest change must assign it explicitly.
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime) )
                _LastModifiedOn = value
            End Set
        End Property
        Private _LastModifiedOn As Nullable(Of DateTime) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: Int32 
        ''' 	Maximum Length :   0 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlInt32 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property EnteredBy() As Nullable(Of Int32) 
            Get
                ' This is a nullable int with no foreign-key link in its attribute. It is kept
                ' separate from CreatedBy and LastModifiedBy, and the class never copies one into
                ' another.
                Return _EnteredBy
            End Get
            Set(ByVal value As Nullable(Of Int32) )
                _EnteredBy = value
            End Set
        End Property
        Private _EnteredBy As Nullable(Of Int32) 
        
		''' <summary>
		''' 
        ''' Database Column Info :  
        ''' 	Column Data Type: String 
        ''' 	Maximum Length :   200 
        ''' 	Is Column Nullable :  System.Data.SqlTypes.SqlString 
        ''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="remarks", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property remarks() As String 
            Get
                ' The attribute records a varchar column of size 200, which is non-Unicode even
                ' though DbType is String. Text longer than 200 characters, or characters outside
                ' the database code page, are held here unchanged, since the class neither trims
                ' nor checks. The lowercase name matches the column name exactly.
                Return _remarks
            End Get
            Set(ByVal value As String)
                _remarks = value
            End Set
        End Property
        Private _remarks As String 
        
		#Region "Constructors"
			
        '''<Summary>
        ''' Constructor x_SavingProduct
        ''' </Summary>
        Public Sub New() 
        End Sub 
		
		
		''' <summary>
		''' This constructor takes one argument per property, in declaration order, and every
		''' argument is positional. Seven share Nullable(Of Int32), five Nullable(Of DateTime),
		''' three Nullable(Of Decimal) and two Nullable(Of Boolean), so swapping two of the same
		''' type compiles without warning. Values go straight into the backing fields, so overridden
		''' setters in a derived class do not run here.
		''' </summary>
		Public Sub New _
		( _
		ByVal savingproductid As Nullable(Of Int32), _
		ByVal accountheadid As Nullable(Of Int32), _
		ByVal accountid As Nullable(Of Int32), _
		ByVal fromdate As Nullable(Of DateTime), _
		ByVal todate As Nullable(Of DateTime), _
		ByVal product As Nullable(Of Decimal), _
		ByVal zoneflag As Nullable(Of Int32), _
		ByVal postedflag As Nullable(Of Boolean), _
		ByVal dopostinterest As Nullable(Of Boolean), _
		ByVal interestamount As Nullable(Of Decimal), _
		ByVal interestrate As Nullable(Of Decimal), _
		ByVal lastinterestcreditdate As Nullable(Of DateTime), _
		ByVal createdby As Nullable(Of Int32), _
		ByVal createdon As Nullable(Of DateTime), _
		ByVal lastmodifiedby As Nullable(Of Int32), _
		ByVal lastmodifiedon As Nullable(Of DateTime), _
		ByVal enteredby As Nullable(Of Int32), _
		ByVal remarks As String _
		)
		
			' Visual Basic names are case-insensitive, so savingproductId is the savingproductid
			' parameter. Inside this constructor that parameter hides the SavingProductId
			' property, and the Me._ prefix on the left makes the target the private field.
			Me._SavingProductId = savingproductId
			Me._AccountHeadId = accountheadId
			Me._AccountId = accountId
			' fromDate and toDate are copied as given, with no check that one precedes the other
			' and no rounding to datetime precision.
			Me._FromDate = fromDate
			Me._ToDate = toDate
			Me._Product = product
			Me._ZoneFlag = zoneFlag
			Me._PostedFlag = postedFlag
			Me._DoPostInterest = doPostInterest
			Me._InterestAmount = interestAmount
			' interestRate is stored unrounded, so a value like 7.125 stays in the object even
			' though the column's scale of 2 cannot hold the third decimal.
			Me._InterestRate = interestRate
			Me._LastInterestCreditDate = lastInterestCreditDate
			Me._CreatedBy = createdBy
			Me._CreatedOn = createdOn
			Me._LastModifiedBy = lastModifiedBy
			Me._LastModifiedOn = lastModifiedOn
			Me._EnteredBy = enteredBy
			' Here the parameter remarks shares its name with the remarks property, so only
			' Me._remarks reaches the field. The string is kept as passed, including Nothing or
			' text past the 200-character column size.
			Me._remarks = remarks
        End Sub
		#End Region
		
		
	End Class
	
End Namespace
