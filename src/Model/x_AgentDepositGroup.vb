' Holds one row of the x_AgentDepositGroup table in memory, as fourteen nullable fields, each
' exposed through an overridable property. Values come in one of two ways: the parameterless
' constructor followed by property setters, or the full constructor, which fills every field at
' once. Each property carries an AdDbColumnInfoAttribute recording its column's name, database
' type, size, nullability and key or identity flags. The class never reads those attributes itself
' and does no validation or conversion, so a getter returns exactly what was last stored.
Imports Pelravia.Bank.Model
Imports Pelravia.Dalc.Base

Namespace Model

	''' <summary>
	''' This class represents the entity (dto) object for table  "x_AgentDepositGroup". 
	''' </summary>

Public Class x_AgentDepositGroup
    Inherits AdEntity 
    
    ''' <summary>
    ''' Leaves every backing field as Nothing, so HasValue is False for all fourteen properties
    ''' until a setter or another constructor assigns them.
    ''' </summary>
    Public Sub New()		
    End Sub
    
    ''' <summary>
    ''' Parameters are positional, and ten of them share the type Nullable(Of Integer), so two ids
    ''' passed in the wrong order still compile and are silently stored in the wrong fields. The
    ''' assignments write the private fields directly rather than going through the Overridable
    ''' setters, so a subclass that overrides a setter is not called for values given here.
    ''' </summary>
    Public Sub New (agentdepositgroupid As System.Nullable(Of Integer), ledgergroupid As System.Nullable(Of Integer), transactionno As System.Nullable(Of Integer), transactiondate As System.Nullable(Of DateTime), enteredby As System.Nullable(Of Integer), passedby As System.Nullable(Of Integer), createdby As System.Nullable(Of Integer), createdon As System.Nullable(Of DateTime), lastmodifiedby As System.Nullable(Of Integer), lastmodifiedon As System.Nullable(Of DateTime), transactionfromdate As System.Nullable(Of DateTime), transactiontodate As System.Nullable(Of DateTime), ledgerid As System.Nullable(Of Integer), drledgerid As System.Nullable(Of Integer))
        ' The identity key is accepted and stored like any other value, even though its attribute
        ' marks the column as identity, auto-increment and read-only.
        _AgentDepositGroupId = agentdepositgroupid
        _LedgerGroupId = ledgergroupid
        _TransactionNo = transactionno
        _TransactionDate = transactiondate
        _EnteredBy = enteredby
        _PassedBy = passedby
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
        _TransactionFromdate = transactionfromdate
        ' The field keeps the lower-case leading letter of its property and of the column name
        ' transactionTodate, so the three names match exactly.
        _transactionTodate = transactiontodate
        _Ledgerid = ledgerid
        _DrLedgerId = drledgerid
    End Sub 
	
	''' <summary>
	''' The only column in this class flagged IsPrimaryKey, IsIdentity, IsAutoIncrement and
	''' IsReadOnly. IsKey is False here, so code that looks for the key should test IsPrimaryKey.
	''' ColumnOrdinal is 0 on every attribute in this file, so the attributes give no column order.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AgentDepositGroupId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property AgentDepositGroupId() As System.Nullable(Of Integer)
		 Get 
			' Returns the Nullable as stored. A caller that reads .Value while HasValue is False
			' gets an InvalidOperationException, so callers should test HasValue first.
			Return _AgentDepositGroupId
		 End Get
		 Set (ByVal value As System.Nullable(Of Integer))
			_AgentDepositGroupId = value
		 End Set
	End Property
	''' <summary>
	''' Backing field for the key. Because the property is Overridable, a subclass can keep its own
	''' value instead, while the full constructor still writes only this field.
	''' </summary>
	Private _AgentDepositGroupId As System.Nullable(Of Integer)
	
	''' <summary>
	''' The attribute records AllowDbNull:=False, yet the property is Nullable. Nothing can
	''' therefore sit in memory for a column that rejects NULL, and nothing in this class prevents
	''' it.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LedgerGroupId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property LedgerGroupId() As System.Nullable(Of Integer)
		 Get 
			Return _LedgerGroupId
		 End Get
		 Set (ByVal value As System.Nullable(Of Integer))
			_LedgerGroupId = value
		 End Set
	End Property
	Private _LedgerGroupId As System.Nullable(Of Integer)
	
	''' <summary>
	''' Also a non-null int column held as Nullable. The class neither numbers transactions nor
	''' checks them for uniqueness; IsUnique is False.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property TransactionNo() As System.Nullable(Of Integer)
		 Get 
			Return _TransactionNo
		 End Get
		 Set (ByVal value As System.Nullable(Of Integer))
			_TransactionNo = value
		 End Set
	End Property
	Private _TransactionNo As System.Nullable(Of Integer)
	
	''' <summary>
	''' ColumnSize 8, precision 23 and scale 3 with CoreDbType datetime describe a SQL Server
	''' datetime column. That type stores time in steps of about 3 milliseconds, so a DateTime read
	''' back may differ slightly in its milliseconds from the one set here.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property TransactionDate() As System.Nullable(Of DateTime)
		 Get 
			Return _TransactionDate
		 End Get
		 Set (ByVal value As System.Nullable(Of DateTime))
			' Any DateTime is accepted, including values before the earliest date a SQL Server
			' datetime column can hold. Only the database reports such a range error.
			_TransactionDate = value
		 End Set
	End Property
	Private _TransactionDate As System.Nullable(Of DateTime)
	
	''' <summary>
	''' Required column (AllowDbNull False). Compare PassedBy just below, whose column may be NULL,
	''' so an unset PassedBy is a valid row value while an unset EnteredBy is not.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property EnteredBy() As System.Nullable(Of Integer)
		 Get 
			Return _EnteredBy
		 End Get
		 Set (ByVal value As System.Nullable(Of Integer))
			_EnteredBy = value
		 End Set
	End Property
	Private _EnteredBy As System.Nullable(Of Integer)
	
	''' <summary>
	''' The column allows NULL, so HasValue False here maps to a database NULL.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property PassedBy() As System.Nullable(Of Integer)
		 Get 
			Return _PassedBy
		 End Get
		 Set (ByVal value As System.Nullable(Of Integer))
			_PassedBy = value
		 End Set
	End Property
	Private _PassedBy As System.Nullable(Of Integer)
	
	''' <summary>
	''' The four audit columns from here to LastModifiedOn are all nullable. This class never fills
	''' them on its own, so they stay Nothing unless a caller sets them.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
		 Get 
			Return _CreatedBy
		 End Get
		 Set (ByVal value As System.Nullable(Of Integer))
			_CreatedBy = value
		 End Set
	End Property
	Private _CreatedBy As System.Nullable(Of Integer)
	
	''' <summary>
	''' A plain stored value. The class never sets CreatedOn to the current time automatically.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
		 Get 
			Return _CreatedOn
		 End Get
		 Set (ByVal value As System.Nullable(Of DateTime))
			_CreatedOn = value
		 End Set
	End Property
	Private _CreatedOn As System.Nullable(Of DateTime)
	
	''' <summary>
	''' Changing any other property does not update this value; callers must set it themselves.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
		 Get 
			Return _LastModifiedBy
		 End Get
		 Set (ByVal value As System.Nullable(Of Integer))
			_LastModifiedBy = value
		 End Set
	End Property
	Private _LastModifiedBy As System.Nullable(Of Integer)
	
	''' <summary>
	''' Same datetime column metadata as TransactionDate, so the same millisecond rounding applies.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
		 Get 
			Return _LastModifiedOn
		 End Get
		 Set (ByVal value As System.Nullable(Of DateTime))
			_LastModifiedOn = value
		 End Set
	End Property
	Private _LastModifiedOn As System.Nullable(Of DateTime)
	
	''' <summary>
	''' Start of an optional date range. Nothing here checks that TransactionFromdate comes before
	''' transactionTodate, so a reversed range such as from 10 March to 1 March is stored as given.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionFromdate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property TransactionFromdate() As System.Nullable(Of DateTime)
		 Get 
			Return _TransactionFromdate
		 End Get
		 Set (ByVal value As System.Nullable(Of DateTime))
			' Either end of the range may be Nothing independently, so code that reads the range
			' must handle an open start, an open end, or both.
			_TransactionFromdate = value
		 End Set
	End Property
	Private _TransactionFromdate As System.Nullable(Of DateTime)
	
	''' <summary>
	''' The attribute's ColumnName repeats the lower-case spelling of the property, so any lookup by
	''' name that is case-sensitive must use transactionTodate, not TransactionTodate.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="transactionTodate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
	Public Overridable Property transactionTodate() As System.Nullable(Of DateTime)
		 Get 
			Return _transactionTodate
		 End Get
		 Set (ByVal value As System.Nullable(Of DateTime))
			_transactionTodate = value
		 End Set
	End Property
	Private _transactionTodate As System.Nullable(Of DateTime)
	
	''' <summary>
	''' Nullable int column. IsForeignKey is False and FkTableName is Nothing, so the attribute
	''' records no link to another table even though the value is an id.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Ledgerid", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property Ledgerid() As System.Nullable(Of Integer)
		 Get 
			Return _Ledgerid
		 End Get
		 Set (ByVal value As System.Nullable(Of Integer))
			' Stored without any check that the id exists.
			_Ledgerid = value
		 End Set
	End Property
	Private _Ledgerid As System.Nullable(Of Integer)
	
	''' <summary>
	''' The same metadata as Ledgerid, so the two ledger ids are told apart only by their column
	''' names, not by any flag.
	''' </summary>
	<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DrLedgerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
	Public Overridable Property DrLedgerId() As System.Nullable(Of Integer)
		 Get 
			Return _DrLedgerId
		 End Get
		 Set (ByVal value As System.Nullable(Of Integer))
			_DrLedgerId = value
		 End Set
	End Property
	''' <summary>
	''' Last backing field. It is assigned only in the full constructor and in the DrLedgerId
	''' setter.
	''' </summary>
	Private _DrLedgerId As System.Nullable(Of Integer)
	
End Class
End Namespace
