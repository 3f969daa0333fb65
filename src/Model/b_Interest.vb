' Holds one row of interest data for an account as a plain in-memory object: thirteen nullable
' fields, each exposed through an Overridable property whose attribute describes the matching
' database column's type, size, nullability and key or foreign-key role. Values enter either
' through the thirteen-argument constructor, which writes the fields directly, or through the
' property setters, and they leave only through the getters. No member reads one field to compute
' another. Nothing in the class enforces the column metadata, so a null or out-of-range value
' stays in the object until other code checks it.
Imports System
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model
	''' <summary>
	''' Kept inheritable, and every property is Overridable, so a derived class can intercept reads
	''' and writes. Equals is not overridden, so two instances holding identical values still
	''' compare by reference.
	''' </summary>
	Public Class b_Interest
	
		#Region "Member Variables"
		''' <summary>
		''' Every backing field is a Nullable type, so an instance from the parameterless
		''' constructor starts with all thirteen at Nothing (HasValue False), not at zero or a
		''' default date. Check HasValue or use GetValueOrDefault before reading Value, since Value
		''' on an empty Nullable throws InvalidOperationException.
		''' </summary>
		Private _InterestId As Integer?
		''' <summary>
		''' The attribute on AccountId names b_Account.AccountId as the foreign key for this value,
		''' but the field itself does not check that such an account exists.
		''' </summary>
		Private _AccountId As Integer?
		''' <summary>
		''' The five Decimal? fields map to SQL money columns. Visual Basic lifts arithmetic over
		''' nullable operands, so OpeningBalance + CurrentInterest yields Nothing whenever either
		''' side is Nothing; a missing value is not treated as 0.
		''' </summary>
		Private _InterestReceivedPaid As Decimal?
		Private _InterestReceivablePayable As Decimal?
		''' <summary>
		''' The four DateTime? fields map to SQL datetime columns, which accept dates from 1753
		''' onward. A value such as DateTime.MinValue fits this field but not the column.
		''' </summary>
		Private _ToDate As DateTime?
		Private _OpeningBalance As Decimal?
		Private _OpeningInterest As Decimal?
		Private _CurrentInterest As Decimal?
		''' <summary>
		''' This field, the three audit fields after it and _LastInterestChargedOn are the five
		''' whose metadata sets AllowDbNull := true. The other eight are declared non-nullable, yet
		''' the class stores Nothing in either group without complaint.
		''' </summary>
		Private _CreatedBy As Integer?
		Private _CreatedOn As DateTime?
		Private _LastModifiedBy As Integer?
		Private _LastModifiedOn As DateTime?
		''' <summary>
		''' Like the audit fields, this date's column allows nulls, so Nothing here is a state the
		''' database can hold as is.
		''' </summary>
		Private _LastInterestChargedOn As DateTime?		
		#End Region
		
		#Region "Constructors"
		''' <summary>
		''' Default constructor
		''' </summary>
		Public Sub New()
		End Sub
		
		''' <summary>
		''' Constructor
		''' </summary>
		Public Sub New(ByVal interestid As Integer?, ByVal accountid As Integer?, ByVal interestreceivedpaid As Decimal?, ByVal interestreceivablepayable As Decimal?, ByVal todate As DateTime?, ByVal openingbalance As Decimal?, ByVal openinginterest As Decimal?, ByVal currentinterest As Decimal?, ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?, ByVal lastinterestchargedon As DateTime?)
			' The constructor assigns the backing fields directly, not through the properties, so
			' a setter overridden in a derived class is not run for values passed here.
			Me._InterestId = interestid
			Me._AccountId = accountid
			' Assignments follow parameter order exactly. Several parameters share a type (five
			' Decimal?, four DateTime?, four Integer?), so swapping two of the same type at a call
			' site compiles and stores values in the wrong fields; calling with named arguments
			' avoids this.
			Me._InterestReceivedPaid = interestreceivedpaid
			Me._InterestReceivablePayable = interestreceivablepayable
			' No cross-field checks are made: ToDate is not compared with CreatedOn or
			' LastInterestChargedOn, and any combination, including Nothing, is stored.
			Me._ToDate = todate
			Me._OpeningBalance = openingbalance
			Me._OpeningInterest = openinginterest
			Me._CurrentInterest = currentinterest
			' Audit values are taken as passed. The constructor does not fill CreatedBy or
			' CreatedOn itself, so passing Nothing leaves them empty.
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
			' None of the thirteen parameters is declared Optional. Each must be supplied, by
			' position or by name, even when the value passed is Nothing.
			Me._LastInterestChargedOn = lastinterestchargedon			
		End Sub
				
		#End Region
		
		#Region "Public Properties"
		''' <summary>
		''' Property for InterestId
		''' </summary>
		<AdDbColumnInfoAttribute(  DbType := System.Data.DbType.Int32, _
								   ColumnDescription := "", _
								   ColumnName := "InterestId", _
								   ColumnOrdinal := 0, _
								   ColumnSize := 4, _
								   IsUnique := false, _
								   IsKey := false, _
								   AllowDbNull := false, _
								   IsIdentity := true, _
								   IsAutoIncrement := true, _
								   DataTypeName := Nothing, _
								   DataType := GetType(Integer), _
								   IsPrimaryKey := true, _
								   HasDefaultValue := false, _
								   DefaultValue := Nothing, _
								   IsReadOnly := true, _
								   IsForeignKey := false, _
								   FkColumnName := Nothing, _
								   FkTableName := Nothing, _
								   NumericPrecision := 10, _
								   NumericScale := 255, _
								   ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), _
								   CoreDbType := "int" _
						 )> _
		Public Overridable Property InterestId() as Integer?
			Get
				' The attribute above declares this column as identity, auto-increment, primary
				' key and read-only. Until a value is assigned, for example after the row is
				' stored and read back, the getter returns Nothing for a new object.
				Return Me._InterestId
			End Get
			Set
				' The setter does not consult the metadata, so IsReadOnly := true has no effect on
				' assignments made through this property.
				Me._InterestId = value
			End Set
		End Property
		''' <summary>
		''' Property for AccountId
		''' </summary>
		<AdDbColumnInfoAttribute(  DbType := System.Data.DbType.Int32, _
								   ColumnDescription := "", _
								   ColumnName := "AccountId", _
								   ColumnOrdinal := 0, _
								   ColumnSize := 4, _
								   IsUnique := false, _
								   IsKey := false, _
								   AllowDbNull := false, _
								   IsIdentity := false, _
								   IsAutoIncrement := false, _
								   DataTypeName := Nothing, _
								   DataType := GetType(Integer), _
								   IsPrimaryKey := false, _
								   HasDefaultValue := false, _
								   DefaultValue := Nothing, _
								   IsReadOnly := false, _
								   IsForeignKey := true, _
								   FkColumnName := "AccountId", _
								   FkTableName := "b_Account", _
								   NumericPrecision := 10, _
								   NumericScale := 255, _
								   ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), _
								   CoreDbType := "int" _
						 )> _
		Public Overridable Property AccountId() as Integer?
			Get
				' Returns the stored key without looking up the related row. The attribute records
				' the link to b_Account through FkTableName and FkColumnName, and this property is
				' the only one marked IsForeignKey := true.
				Return Me._AccountId
			End Get
			Set
				' Any Integer is accepted as given, including zero or negative values, because the
				' setter performs no range check.
				Me._AccountId = value
			End Set
		End Property
		''' <summary>
		''' Property for InterestReceivedPaid
		''' </summary>
		<AdDbColumnInfoAttribute(  DbType := System.Data.DbType.Decimal, _
								   ColumnDescription := "", _
								   ColumnName := "InterestReceivedPaid", _
								   ColumnOrdinal := 0, _
								   ColumnSize := 8, _
								   IsUnique := false, _
								   IsKey := false, _
								   AllowDbNull := false, _
								   IsIdentity := false, _
								   IsAutoIncrement := false, _
								   DataTypeName := Nothing, _
								   DataType := GetType(Decimal), _
								   IsPrimaryKey := false, _
								   HasDefaultValue := false, _
								   DefaultValue := Nothing, _
								   IsReadOnly := false, _
								   IsForeignKey := false, _
								   FkColumnName := Nothing, _
								   FkTableName := Nothing, _
								   NumericPrecision := 19, _
								   NumericScale := 255, _
								   ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlMoney), _
								   CoreDbType := "money" _
						 )> _
		Public Overridable Property InterestReceivedPaid() as Decimal?
			Get
				' A SQL money column keeps four decimal places. A value such as 12.34567 held here
				' keeps its fifth decimal place in this property, but that place does not survive
				' in the column.
				Return Me._InterestReceivedPaid
			End Get
			Set
				' The sign is stored as given, so negative amounts are accepted.
				Me._InterestReceivedPaid = value
			End Set
		End Property
		''' <summary>
		''' Property for InterestReceivablePayable
		''' </summary>
		<AdDbColumnInfoAttribute(  DbType := System.Data.DbType.Decimal, _
								   ColumnDescription := "", _
								   ColumnName := "InterestReceivablePayable", _
								   ColumnOrdinal := 0, _
								   ColumnSize := 8, _
								   IsUnique := false, _
								   IsKey := false, _
								   AllowDbNull := false, _
								   IsIdentity := false, _
								   IsAutoIncrement := false, _
								   DataTypeName := Nothing, _
								   DataType := GetType(Decimal), _
								   IsPrimaryKey := false, _
								   HasDefaultValue := false, _
								   DefaultValue := Nothing, _
								   IsReadOnly := false, _
								   IsForeignKey := false, _
								   FkColumnName := Nothing, _
								   FkTableName := Nothing, _
								   NumericPrecision := 19, _
								   NumericScale := 255, _
								   ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlMoney), _
								   CoreDbType := "money" _
						 )> _
		Public Overridable Property InterestReceivablePayable() as Decimal?
			Get
				' Uses the same money mapping as InterestReceivedPaid. The getter returns Nothing
				' if the value was never set, even though the metadata declares the column
				' non-nullable.
				Return Me._InterestReceivablePayable
			End Get
			Set
				' The setter stores the value without relating it to InterestReceivedPaid or any
				' other amount.
				Me._InterestReceivablePayable = value
			End Set
		End Property
		''' <summary>
		''' Property for ToDate
		''' </summary>
		<AdDbColumnInfoAttribute(  DbType := System.Data.DbType.DateTime, _
								   ColumnDescription := "", _
								   ColumnName := "ToDate", _
								   ColumnOrdinal := 0, _
								   ColumnSize := 8, _
								   IsUnique := false, _
								   IsKey := false, _
								   AllowDbNull := false, _
								   IsIdentity := false, _
								   IsAutoIncrement := false, _
								   DataTypeName := Nothing, _
								   DataType := GetType(DateTime), _
								   IsPrimaryKey := false, _
								   HasDefaultValue := false, _
								   DefaultValue := Nothing, _
								   IsReadOnly := false, _
								   IsForeignKey := false, _
								   FkColumnName := Nothing, _
								   FkTableName := Nothing, _
								   NumericPrecision := 23, _
								   NumericScale := 3, _
								   ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), _
								   CoreDbType := "datetime" _
						 )> _
		Public Overridable Property ToDate() as DateTime?
			Get
				' Returns the DateTime exactly as stored, including its Kind. A SQL datetime
				' column keeps no time zone, so the Kind is not kept by the column.
				Return Me._ToDate
			End Get
			Set
				' The setter performs no conversion between local time and UTC in either
				' direction.
				Me._ToDate = value
			End Set
		End Property
		''' <summary>
		''' Property for OpeningBalance
		''' </summary>
		<AdDbColumnInfoAttribute(  DbType := System.Data.DbType.Decimal, _
								   ColumnDescription := "", _
								   ColumnName := "OpeningBalance", _
								   ColumnOrdinal := 0, _
								   ColumnSize := 8, _
								   IsUnique := false, _
								   IsKey := false, _
								   AllowDbNull := false, _
								   IsIdentity := false, _
								   IsAutoIncrement := false, _
								   DataTypeName := Nothing, _
								   DataType := GetType(Decimal), _
								   IsPrimaryKey := false, _
								   HasDefaultValue := false, _
								   DefaultValue := Nothing, _
								   IsReadOnly := false, _
								   IsForeignKey := false, _
								   FkColumnName := Nothing, _
								   FkTableName := Nothing, _
								   NumericPrecision := 19, _
								   NumericScale := 255, _
								   ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlMoney), _
								   CoreDbType := "money" _
						 )> _
		Public Overridable Property OpeningBalance() as Decimal?
			Get
				' No relation to OpeningInterest or CurrentInterest is enforced, so each amount
				' can be set independently.
				Return Me._OpeningBalance
			End Get
			Set
				' Assigning Nothing is allowed here even though the column metadata sets
				' AllowDbNull := false.
				Me._OpeningBalance = value
			End Set
		End Property
		''' <summary>
		''' Property for OpeningInterest
		''' </summary>
		<AdDbColumnInfoAttribute(  DbType := System.Data.DbType.Decimal, _
								   ColumnDescription := "", _
								   ColumnName := "OpeningInterest", _
								   ColumnOrdinal := 0, _
								   ColumnSize := 8, _
								   IsUnique := false, _
								   IsKey := false, _
								   AllowDbNull := false, _
								   IsIdentity := false, _
								   IsAutoIncrement := false, _
								   DataTypeName := Nothing, _
								   DataType := GetType(Decimal), _
								   IsPrimaryKey := false, _
								   HasDefaultValue := false, _
								   DefaultValue := Nothing, _
								   IsReadOnly := false, _
								   IsForeignKey := false, _
								   FkColumnName := Nothing, _
								   FkTableName := Nothing, _
								   NumericPrecision := 19, _
								   NumericScale := 255, _
								   ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlMoney), _
								   CoreDbType := "money" _
						 )> _
		Public Overridable Property OpeningInterest() as Decimal?
			Get
				' Because of lifted arithmetic, if OpeningInterest is 10 and CurrentInterest is
				' Nothing, then OpeningInterest + CurrentInterest is Nothing, while
				' OpeningInterest.GetValueOrDefault() + CurrentInterest.GetValueOrDefault() is 10.
				Return Me._OpeningInterest
			End Get
			Set
				' The setter stores the value with no rounding; any reduction to four decimal
				' places happens only in the money column.
				Me._OpeningInterest = value
			End Set
		End Property
		''' <summary>
		''' Property for CurrentInterest
		''' </summary>
		<AdDbColumnInfoAttribute(  DbType := System.Data.DbType.Decimal, _
								   ColumnDescription := "", _
								   ColumnName := "CurrentInterest", _
								   ColumnOrdinal := 0, _
								   ColumnSize := 8, _
								   IsUnique := false, _
								   IsKey := false, _
								   AllowDbNull := false, _
								   IsIdentity := false, _
								   IsAutoIncrement := false, _
								   DataTypeName := Nothing, _
								   DataType := GetType(Decimal), _
								   IsPrimaryKey := false, _
								   HasDefaultValue := false, _
								   DefaultValue := Nothing, _
								   IsReadOnly := false, _
								   IsForeignKey := false, _
								   FkColumnName := Nothing, _
								   FkTableName := Nothing, _
								   NumericPrecision := 19, _
								   NumericScale := 255, _
								   ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlMoney), _
								   CoreDbType := "money" _
						 )> _
		Public Overridable Property CurrentInterest() as Decimal?
			Get
				' Returns the raw stored amount; nothing in the class derives it from the opening
				' figures.
				Return Me._CurrentInterest
			End Get
			Set
				' A derived class that overrides this setter replaces this assignment for callers
				' using the property. The constructor still writes the backing field directly.
				Me._CurrentInterest = value
			End Set
		End Property
		''' <summary>
		''' Property for CreatedBy
		''' </summary>
		<AdDbColumnInfoAttribute(  DbType := System.Data.DbType.Int32, _
								   ColumnDescription := "", _
								   ColumnName := "CreatedBy", _
								   ColumnOrdinal := 0, _
								   ColumnSize := 4, _
								   IsUnique := false, _
								   IsKey := false, _
								   AllowDbNull := true, _
								   IsIdentity := false, _
								   IsAutoIncrement := false, _
								   DataTypeName := Nothing, _
								   DataType := GetType(Integer), _
								   IsPrimaryKey := false, _
								   HasDefaultValue := false, _
								   DefaultValue := Nothing, _
								   IsReadOnly := false, _
								   IsForeignKey := false, _
								   FkColumnName := Nothing, _
								   FkTableName := Nothing, _
								   NumericPrecision := 10, _
								   NumericScale := 255, _
								   ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), _
								   CoreDbType := "int" _
						 )> _
		Public Overridable Property CreatedBy() as Integer?
			Get
				' The metadata allows database nulls here, so Nothing is a valid stored state and
				' not a missing required value.
				Return Me._CreatedBy
			End Get
			Set
				' The setter does not fill this value automatically; a caller must assign it.
				Me._CreatedBy = value
			End Set
		End Property
		''' <summary>
		''' Property for CreatedOn
		''' </summary>
		<AdDbColumnInfoAttribute(  DbType := System.Data.DbType.DateTime, _
								   ColumnDescription := "", _
								   ColumnName := "CreatedOn", _
								   ColumnOrdinal := 0, _
								   ColumnSize := 8, _
								   IsUnique := false, _
								   IsKey := false, _
								   AllowDbNull := true, _
								   IsIdentity := false, _
								   IsAutoIncrement := false, _
								   DataTypeName := Nothing, _
								   DataType := GetType(DateTime), _
								   IsPrimaryKey := false, _
								   HasDefaultValue := false, _
								   DefaultValue := Nothing, _
								   IsReadOnly := false, _
								   IsForeignKey := false, _
								   FkColumnName := Nothing, _
								   FkTableName := Nothing, _
								   NumericPrecision := 23, _
								   NumericScale := 3, _
								   ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), _
								   CoreDbType := "datetime" _
						 )> _
		Public Overridable Property CreatedOn() as DateTime?
			Get
				' SQL datetime stores time in steps of about 3 ms. For example, 12:00:00.001 in
				' this property would be held as 12:00:00.000 in the column.
				Return Me._CreatedOn
			End Get
			Set
				' The setter accepts any DateTime, including one later than LastModifiedOn.
				Me._CreatedOn = value
			End Set
		End Property
		''' <summary>
		''' Property for LastModifiedBy
		''' </summary>
		<AdDbColumnInfoAttribute(  DbType := System.Data.DbType.Int32, _
								   ColumnDescription := "", _
								   ColumnName := "LastModifiedBy", _
								   ColumnOrdinal := 0, _
								   ColumnSize := 4, _
								   IsUnique := false, _
								   IsKey := false, _
								   AllowDbNull := true, _
								   IsIdentity := false, _
								   IsAutoIncrement := false, _
								   DataTypeName := Nothing, _
								   DataType := GetType(Integer), _
								   IsPrimaryKey := false, _
								   HasDefaultValue := false, _
								   DefaultValue := Nothing, _
								   IsReadOnly := false, _
								   IsForeignKey := false, _
								   FkColumnName := Nothing, _
								   FkTableName := Nothing, _
								   NumericPrecision := 10, _
								   NumericScale := 255, _
								   ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32), _
								   CoreDbType := "int" _
						 )> _
		Public Overridable Property LastModifiedBy() as Integer?
			Get
				' Unlike AccountId, this Integer column is declared with IsForeignKey := false, so
				' the metadata records no table link for it.
				Return Me._LastModifiedBy
			End Get
			Set
				' The setter accepts any Integer without looking it up.
				Me._LastModifiedBy = value
			End Set
		End Property
		''' <summary>
		''' Property for LastModifiedOn
		''' </summary>
		<AdDbColumnInfoAttribute(  DbType := System.Data.DbType.DateTime, _
								   ColumnDescription := "", _
								   ColumnName := "LastModifiedOn", _
								   ColumnOrdinal := 0, _
								   ColumnSize := 8, _
								   IsUnique := false, _
								   IsKey := false, _
								   AllowDbNull := true, _
								   IsIdentity := false, _
								   IsAutoIncrement := false, _
								   DataTypeName := Nothing, _
								   DataType := GetType(DateTime), _
								   IsPrimaryKey := false, _
								   HasDefaultValue := false, _
								   DefaultValue := Nothing, _
								   IsReadOnly := false, _
								   IsForeignKey := false, _
								   FkColumnName := Nothing, _
								   FkTableName := Nothing, _
								   NumericPrecision := 23, _
								   NumericScale := 3, _
								   ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), _
								   CoreDbType := "datetime" _
						 )> _
		Public Overridable Property LastModifiedOn() as DateTime?
			Get
				' This value is not refreshed when other properties change. Setting any other
				' property leaves it as it was until a caller assigns it.
				Return Me._LastModifiedOn
			End Get
			Set
				' The value is stored exactly as given, with no comparison against CreatedOn.
				Me._LastModifiedOn = value
			End Set
		End Property
		''' <summary>
		''' Property for LastInterestChargedOn
		''' </summary>
		<AdDbColumnInfoAttribute(  DbType := System.Data.DbType.DateTime, _
								   ColumnDescription := "", _
								   ColumnName := "LastInterestChargedOn", _
								   ColumnOrdinal := 0, _
								   ColumnSize := 8, _
								   IsUnique := false, _
								   IsKey := false, _
								   AllowDbNull := true, _
								   IsIdentity := false, _
								   IsAutoIncrement := false, _
								   DataTypeName := Nothing, _
								   DataType := GetType(DateTime), _
								   IsPrimaryKey := false, _
								   HasDefaultValue := false, _
								   DefaultValue := Nothing, _
								   IsReadOnly := false, _
								   IsForeignKey := false, _
								   FkColumnName := Nothing, _
								   FkTableName := Nothing, _
								   NumericPrecision := 23, _
								   NumericScale := 3, _
								   ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime), _
								   CoreDbType := "datetime" _
						 )> _
		Public Overridable Property LastInterestChargedOn() as DateTime?
			Get
				' The metadata allows nulls for this column, so Nothing is a value the database
				' can hold as is.
				Return Me._LastInterestChargedOn
			End Get
			Set
				' As with every setter in this class, the assignment replaces the previous value
				' with no check and no notification to other code.
				Me._LastInterestChargedOn = value
			End Set
		End Property
		#End Region
		
	End Class

End Namespace
