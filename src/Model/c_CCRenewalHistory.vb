' Holds the values of one renewal-history record as thirteen nullable fields, each exposed through
' an Overridable property whose getter and setter only read or write that field. An object is
' filled either property by property after the empty constructor, or all at once through the
' thirteen-argument constructor, which copies its arguments in field order. Each property carries
' an AdDbColumnInfoAttribute giving its column name, database type, size, nullability and key
' flags. The column mapping therefore lives on the properties as declared metadata, while the
' methods themselves contain no database code and no validation.
Option Explicit On
Option Strict On
Imports System
Imports System.Data
Imports System.Data.SqlTypes


Namespace Model


''' <summary>
''' The class has no Shared members, events or computed values, so instances never affect one
''' another and a property's value changes only through its setter or the full constructor. Because
''' every property is Overridable, a derived class can add checks or side effects that this base
''' class does not have.
''' </summary>
Public Class c_CCRenewalHistory

    ' column variables
	Private _CCRenewalHisoryId as nullable(Of Int32)

	''' <summary>
	''' The attribute on AccountId declares a foreign key to AccountId in b_Account, but this field
	''' accepts any integer or Nothing without looking up the account.
	''' </summary>
	Private _AccountId as nullable(Of Int32)

	''' <summary>
	''' The value is held as a .NET Decimal, although its attribute declares a money column with
	''' SqlMoney as the provider type.
	''' </summary>
	Private _SanctionedAmount as nullable(Of Decimal)

	Private _SanctionedDate as nullable(Of DateTime)

	''' <summary>
	''' The value is a plain Int32, and nothing in this class ties it to SanctionedDate or
	''' ExpiryDate.
	''' </summary>
	Private _Period as nullable(Of Int32)

	Private _ExpiryDate as nullable(Of DateTime)

	Private _InterestRate as nullable(Of Decimal)

	''' <summary>
	''' This field is kept separately from _InterestRate, and the class enforces no relation between
	''' the two rates.
	''' </summary>
	Private _PenalInterestRate as nullable(Of Decimal)

	Private _RenewalDate as nullable(Of DateTime)

	''' <summary>
	''' The four audit fields are the only ones whose attributes declare AllowDbNull True. The other
	''' nine declare False, even though all thirteen fields are Nullable and can hold Nothing.
	''' </summary>
	Private _CreatedBy as nullable(Of Int32)

	Private _CreatedOn as nullable(Of DateTime)

	Private _LastModifiedBy as nullable(Of Int32)

	Private _LastModifiedOn as nullable(Of DateTime)


    ''' <summary>
    ''' Nullable fields default to Nothing, so after this constructor every property returns Nothing
    ''' (HasValue False). Calling .Value on one before it is set throws InvalidOperationException.
    ''' </summary>
    Public Sub New()
    End Sub

' Overload constructor with all params
    Public Sub New( _
        ccrenewalhisoryid As nullable(Of Int32), _
        accountid As nullable(Of Int32), _
        sanctionedamount As nullable(Of Decimal), _
        sanctioneddate As nullable(Of DateTime), _
        period As nullable(Of Int32), _
        expirydate As nullable(Of DateTime), _
        interestrate As nullable(Of Decimal), _
        penalinterestrate As nullable(Of Decimal), _
        renewaldate As nullable(Of DateTime), _
        createdby As nullable(Of Int32), _
        createdon As nullable(Of DateTime), _
        lastmodifiedby As nullable(Of Int32), _
        lastmodifiedon As nullable(Of DateTime))
            ' The arguments are copied by position. Several parameters share a type (five
            ' Nullable(Of Int32), six Nullable(Of DateTime)), so swapped arguments still compile.
            ' For example, passing (Nothing, 12, 7, ...) instead of (Nothing, 7, ...) stores 12 as
            ' AccountId.
            Me._CCRenewalHisoryId = ccrenewalhisoryid
            Me._AccountId = accountid
            Me._SanctionedAmount = sanctionedamount
            Me._SanctionedDate = sanctioneddate
            ' Period is stored as passed, and ExpiryDate on the next line is not derived from it
            ' or from SanctionedDate. A caller must supply both values consistently.
            Me._Period = period
            Me._ExpiryDate = expirydate
            Me._InterestRate = interestrate
            Me._PenalInterestRate = penalinterestrate
            Me._RenewalDate = renewaldate
            ' The constructor copies the audit values unchanged and does not stamp the current
            ' user or time. A caller wanting those must pass them in.
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
    End Sub


	
	''' <summary>
	''' CCRenewalHisoryId
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "CCRenewalHisoryId" _
	, ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False _
	, IsKey := False, AllowDbNull := False, IsIdentity := True, IsAutoIncrement := True _
	, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := True _
	, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := True, IsForeignKey := False _
	, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255 _
	, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
	Public Overridable Property CCRenewalHisoryId() As nullable(Of Int32)
		Get
			' The attribute marks this column as identity, auto-increment, primary key and
			' read-only. Those flags are metadata only, because this getter and the public setter
			' below read and write the field freely.
			Return _CCRenewalHisoryId
		End Get
		Set( ByVal Value As nullable(Of Int32))				
			
			' The setter stores any value, including Nothing or a number already used elsewhere,
			' since no uniqueness or range check happens in this class.
			_CCRenewalHisoryId = value
			
		End Set
	End Property

	
	
	''' <summary>
	''' AccountId
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "AccountId" _
	, ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False _
	, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False _
	, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False _
	, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := True _
	, FkColumnName := "AccountId", FkTableName := "b_Account", NumericPrecision := 10, NumericScale := 255 _
	, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
	Public Overridable Property AccountId() As nullable(Of Int32)
		Get
			Return _AccountId
		End Get
		Set( ByVal Value As nullable(Of Int32))				
			
			' The setter takes any Int32, including zero or a negative number, as well as Nothing;
			' whether the account exists is not checked here.
			_AccountId = value
			
		End Set
	End Property

	
	
	''' <summary>
	''' SanctionedAmount
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.Decimal, ColumnDescription := "", ColumnName := "SanctionedAmount" _
	, ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False _
	, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False _
	, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey := False _
	, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False _
	, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 19, NumericScale := 255 _
	, ProviderSpecificDataType := GetType(SqlMoney), CoreDbType := "money")> _
	Public Overridable Property SanctionedAmount() As nullable(Of Decimal)
		Get
			Return _SanctionedAmount
		End Get
		Set( ByVal Value As nullable(Of Decimal))				
			
			' The setter stores the Decimal exactly as given, with no rounding, sign check or
			' range check applied.
			_SanctionedAmount = value
			
		End Set
	End Property

	
	
	''' <summary>
	''' SanctionedDate
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "SanctionedDate" _
	, ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False _
	, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False _
	, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False _
	, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False _
	, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3 _
	, ProviderSpecificDataType := GetType(SqlDateTime), CoreDbType := "datetime")> _
	Public Overridable Property SanctionedDate() As nullable(Of DateTime)
		Get
			' The attribute declares a datetime column with precision 23 and scale 3, but the .NET
			' DateTime passes through unchanged here, with no trimming of precision.
			Return _SanctionedDate
		End Get
		Set( ByVal Value As nullable(Of DateTime))				
			
			_SanctionedDate = value
			
		End Set
	End Property

	
	
	''' <summary>
	''' Period
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "Period" _
	, ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False _
	, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False _
	, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False _
	, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False _
	, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255 _
	, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
	Public Overridable Property Period() As nullable(Of Int32)
		Get
			Return _Period
		End Get
		Set( ByVal Value As nullable(Of Int32))				
			
			' The setter accepts zero, negative numbers and Nothing alike, and changing it does
			' not update ExpiryDate.
			_Period = value
			
		End Set
	End Property

	
	
	''' <summary>
	''' ExpiryDate
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "ExpiryDate" _
	, ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False _
	, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False _
	, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False _
	, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False _
	, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3 _
	, ProviderSpecificDataType := GetType(SqlDateTime), CoreDbType := "datetime")> _
	Public Overridable Property ExpiryDate() As nullable(Of DateTime)
		Get
			' The getter returns only the stored value, since the class never computes an expiry
			' from SanctionedDate plus Period.
			Return _ExpiryDate
		End Get
		Set( ByVal Value As nullable(Of DateTime))				
			
			_ExpiryDate = value
			
		End Set
	End Property

	
	
	''' <summary>
	''' InterestRate
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.Decimal, ColumnDescription := "", ColumnName := "InterestRate" _
	, ColumnOrdinal := 0, ColumnSize := 17, IsUnique := False _
	, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False _
	, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey := False _
	, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False _
	, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 18, NumericScale := 0 _
	, ProviderSpecificDataType := GetType(SqlDecimal), CoreDbType := "decimal")> _
	Public Overridable Property InterestRate() As nullable(Of Decimal)
		Get
			Return _InterestRate
		End Get
		Set( ByVal Value As nullable(Of Decimal))				
			
			' The setter stores the Decimal unchanged. The attribute declares NumericPrecision 18
			' and NumericScale 0 for this column, but nothing in this class applies them.
			_InterestRate = value
			
		End Set
	End Property

	
	
	''' <summary>
	''' PenalInterestRate
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.Decimal, ColumnDescription := "", ColumnName := "PenalInterestRate" _
	, ColumnOrdinal := 0, ColumnSize := 17, IsUnique := False _
	, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False _
	, DataTypeName := Nothing, DataType := GetType(Decimal), IsPrimaryKey := False _
	, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False _
	, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 18, NumericScale := 0 _
	, ProviderSpecificDataType := GetType(SqlDecimal), CoreDbType := "decimal")> _
	Public Overridable Property PenalInterestRate() As nullable(Of Decimal)
		Get
			Return _PenalInterestRate
		End Get
		Set( ByVal Value As nullable(Of Decimal))				
			
			' The setter stores the value independently of InterestRate, so a penal rate lower
			' than, equal to or missing beside the normal rate is all accepted here.
			_PenalInterestRate = value
			
		End Set
	End Property

	
	
	''' <summary>
	''' RenewalDate
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "RenewalDate" _
	, ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False _
	, IsKey := False, AllowDbNull := False, IsIdentity := False, IsAutoIncrement := False _
	, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False _
	, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False _
	, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3 _
	, ProviderSpecificDataType := GetType(SqlDateTime), CoreDbType := "datetime")> _
	Public Overridable Property RenewalDate() As nullable(Of DateTime)
		Get
			Return _RenewalDate
		End Get
		Set( ByVal Value As nullable(Of DateTime))				
			
			' The setter puts no ordering check between RenewalDate and SanctionedDate or
			' ExpiryDate, so any combination of dates can be stored.
			_RenewalDate = value
			
		End Set
	End Property

	
	
	''' <summary>
	''' CreatedBy
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "CreatedBy" _
	, ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False _
	, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False _
	, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False _
	, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False _
	, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255 _
	, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
	Public Overridable Property CreatedBy() As nullable(Of Int32)
		Get
			Return _CreatedBy
		End Get
		Set( ByVal Value As nullable(Of Int32))				
			
			' Setting CreatedBy does not touch CreatedOn or the LastModified pair. Each audit
			' property has to be set on its own.
			_CreatedBy = value
			
		End Set
	End Property

	
	
	''' <summary>
	''' CreatedOn
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "CreatedOn" _
	, ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False _
	, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False _
	, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False _
	, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False _
	, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3 _
	, ProviderSpecificDataType := GetType(SqlDateTime), CoreDbType := "datetime")> _
	Public Overridable Property CreatedOn() As nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set( ByVal Value As nullable(Of DateTime))				
			
			' Nothing here defaults CreatedOn to the current time. An object from the empty
			' constructor keeps Nothing until a caller sets it.
			_CreatedOn = value
			
		End Set
	End Property

	
	
	''' <summary>
	''' LastModifiedBy
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.Int32, ColumnDescription := "", ColumnName := "LastModifiedBy" _
	, ColumnOrdinal := 0, ColumnSize := 4, IsUnique := False _
	, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False _
	, DataTypeName := Nothing, DataType := GetType(Int32), IsPrimaryKey := False _
	, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False _
	, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 10, NumericScale := 255 _
	, ProviderSpecificDataType := GetType(SqlInt32), CoreDbType := "int")> _
	Public Overridable Property LastModifiedBy() As nullable(Of Int32)
		Get
			Return _LastModifiedBy
		End Get
		Set( ByVal Value As nullable(Of Int32))				
			
			' LastModifiedBy is not updated automatically when other properties change. It holds
			' whatever value was last assigned through this setter or the constructor.
			_LastModifiedBy = value
			
		End Set
	End Property

	
	
	''' <summary>
	''' LastModifiedOn
	''' </summary>
	<AdDbColumnInfoAttribute(DbType := DbType.DateTime, ColumnDescription := "", ColumnName := "LastModifiedOn" _
	, ColumnOrdinal := 0, ColumnSize := 8, IsUnique := False _
	, IsKey := False, AllowDbNull := True, IsIdentity := False, IsAutoIncrement := False _
	, DataTypeName := Nothing, DataType := GetType(DateTime), IsPrimaryKey := False _
	, HasDefaultValue := False, DefaultValue := Nothing, IsReadOnly := False, IsForeignKey := False _
	, FkColumnName := Nothing, FkTableName := Nothing, NumericPrecision := 23, NumericScale := 3 _
	, ProviderSpecificDataType := GetType(SqlDateTime), CoreDbType := "datetime")> _
	Public Overridable Property LastModifiedOn() As nullable(Of DateTime)
		Get
			Return _LastModifiedOn
		End Get
		Set( ByVal Value As nullable(Of DateTime))				
			
			' Like every setter in the class, this only assigns the field. An override in a
			' derived class is the only place extra behaviour could attach.
			_LastModifiedOn = value
			
		End Set
	End Property

	

End Class


End Namespace
