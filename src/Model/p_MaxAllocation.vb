' Holds one database row as an object: each column has a private Nullable field and an Overridable
' property whose AdDbColumnInfoAttribute records the column's name, database type, size,
' precision, scale and key and null flags. Values arrive either through the ten-argument
' constructor, which copies each argument into its field, or through the setters after the
' parameterless constructor. Getters and setters only read and write their field, with no
' validation or change tracking. The schema exists only as attribute metadata; nothing in this
' class reads it or enforces it.
Imports Pelravia.Bank.Model

Namespace Model
	Public Class p_MaxAllocation 
	
	
	    ''' <summary>
	    ''' Leaves every field unset: the Nullable fields have HasValue False and Remarks is
	    ''' Nothing. Callers that build the object this way must fill each property themselves.
	    ''' </summary>
	    Public Sub New()
        End Sub
	
	
	
	
	
	
		
		''' <summary>
		''' Arguments are positional and several neighbours share the type Nullable(Of Integer),
		''' such as createdby and lastmodifiedby. Swapping two of them still compiles and silently
		''' stores the values in the wrong fields.
		''' </summary>
		Public Sub New(ByVal maxallocationid As Nullable(Of Integer), ByVal loantypeid As Nullable(Of Integer), ByVal applicabledate As Nullable(Of DateTime), ByVal percentage As Nullable(Of Decimal), ByVal remarks As String, ByVal status As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
			Me._MaxAllocationId = maxallocationid
			Me._LoanTypeId = loantypeid
			Me._ApplicableDate = applicabledate
			Me._Percentage = percentage
			Me._Remarks = remarks
			Me._Status = status
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
		End Sub
		
		
			
		''' <summary>
		''' A new object holds Nothing here. The attribute marks the column as identity,
		''' auto-increment, primary key and read-only, so the database supplies the value, yet the
		''' property stays publicly settable.
		''' </summary>
		Private _MaxAllocationId As Nullable(Of Integer)
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="MaxAllocationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=true, IsAutoIncrement:=true, DataTypeName:=Nothing, DataType:=GetType(integer), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=true, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property MaxAllocationId() As Nullable(Of Integer)
			Get
				Return _MaxAllocationId
			End Get
            Set(ByVal value As Nullable(Of Integer))
                ' Visual Basic ignores case, so Value here is the setter's value parameter; the
                ' same holds in every setter below.
                _MaxAllocationId = Value
            End Set
		End Property
		
		
			
		''' <summary>
		''' The attribute names LoanTypeId in p_LoanType as the referenced column and sets
		''' AllowDbNull False. The Nullable field can still hold Nothing in memory, which that
		''' column does not allow.
		''' </summary>
		Private _LoanTypeId As Nullable(Of Integer)
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=true, FkColumnName:="LoanTypeId", FkTableName:="p_LoanType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LoanTypeId() As Nullable(Of Integer)
			Get
				Return _LoanTypeId
			End Get
            Set(ByVal value As Nullable(Of Integer))
                _LoanTypeId = Value
            End Set
		End Property
		
		
			
		''' <summary>
		''' The column is SQL datetime (precision 23, scale 3), which stores time in steps of about
		''' 3 ms. A DateTime read back can therefore differ from the one assigned in its fractional
		''' seconds.
		''' </summary>
		Private _ApplicableDate As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="ApplicableDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property ApplicableDate() As Nullable(Of DateTime)
			Get
				Return _ApplicableDate
			End Get
            Set(ByVal value As Nullable(Of DateTime))
                _ApplicableDate = Value
            End Set
		End Property
		
		
			
		''' <summary>
		''' The numeric column has precision 3 and scale 2: three digits in all, two of them after
		''' the point, so it spans -9.99 to 9.99. For example, 0.35 fits, while 35 or 12.5 exceed it
		''' even though a .NET Decimal holds them easily.
		''' </summary>
		Private _Percentage As Nullable(Of Decimal)
		<AdDbColumnInfoAttribute(DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Percentage", ColumnOrdinal:=0, ColumnSize:=17, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=3, NumericScale:=2, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
Public Overridable Property Percentage() As Nullable(Of Decimal)
			Get
				Return _Percentage
			End Get
            Set(ByVal value As Nullable(Of Decimal))
                _Percentage = Value
            End Set
		End Property
		
		
			
		''' <summary>
		''' Varchar of up to 255 characters and one of the columns that accepts null; a Remarks of
		''' Nothing stands for a null column value.
		''' </summary>
		Private _Remarks As String
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
Public Overridable Property Remarks() As String
			Get
				Return _Remarks
			End Get
            Set(ByVal value As String)
                _Remarks = Value
            End Set
		End Property
		
		
			
		''' <summary>
		''' Declared int and not nullable. The meaning of each status value is not defined here, so
		''' the setter accepts any integer.
		''' </summary>
		Private _Status As Nullable(Of Integer)
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property Status() As Nullable(Of Integer)
			Get
				Return _Status
			End Get
            Set(ByVal value As Nullable(Of Integer))
                _Status = Value
            End Set
		End Property
		
		
			
		''' <summary>
		''' The audit columns (CreatedBy, CreatedOn, LastModifiedBy, LastModifiedOn) all allow null,
		''' and no code in this class fills them. Whoever saves the row must set them.
		''' </summary>
		Private _CreatedBy As Nullable(Of Integer)
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = Value
            End Set
		End Property
		
		
			
		''' <summary>
		''' Of all the columns, only this one has HasDefaultValue True in its attribute. The field
		''' still starts as Nothing, because the class never applies that default itself.
		''' </summary>
		Private _CreatedOn As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=true, DefaultValue:=0, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
		End Property
		
		
			
		''' <summary>
		''' Pairs with LastModifiedOn. The two are set separately, so nothing keeps them consistent
		''' with each other.
		''' </summary>
		Private _LastModifiedBy As Nullable(Of Integer)
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(integer), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
		End Property
		
		
			
		''' <summary>
		''' Uses the same SQL datetime precision as ApplicableDate and CreatedOn, so the rounding of
		''' fractional seconds applies here too.
		''' </summary>
		Private _LastModifiedOn As Nullable(Of DateTime)
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
		End Property
		
	End Class
End Namespace
