' Holds one row of bill collection detail data as eight nullable values, each with a private
' field, a full constructor argument and an overridable property that reads or writes that field
' with no checks. The default constructor leaves every value Nothing, while the full constructor
' fills all eight in one positional call. Each property carries an AdDbColumnInfoAttribute
' recording its column name, database type, nullability and key flags, and two of them name the
' table their foreign key points to.
Option Explicit On

Imports System
Imports System.ComponentModel

Namespace Model
''' <summary>
''' x_BillCollectionDetail represents a record in the DB Table x_BillCollectionDetails
''' x_BillCollectionDetail data object class. 
''' </summary>
Public Class x_BillCollectionDetail

	#Region "Member Variables"
	''' <summary>
	''' Nullable, so an instance that has not been given an id holds Nothing here; the attribute on
	''' its property marks the column as identity and auto-increment.
	''' </summary>
	Private _BillCollectionDetailId As Nullable(Of Integer)	'Primary Key , DB Type int, Underlying DB Column name BillCollectionDetailId
	''' <summary>
	''' Links this detail to a row of x_BillCollection according to the property attribute; the
	''' class does no lookup, so any integer or Nothing is accepted.
	''' </summary>
	Private _BillCollectionId As Nullable(Of Integer)	'FK , DB Type int, Underlying DB Column name BillCollectionId
	Private _TransactionId As Nullable(Of Integer)		   	' DB Type int, Underlying DB Column name TransactionId
	''' <summary>
	''' Unlike BillCollectionId, the attribute for this foreign key records the column as nullable,
	''' so Nothing here matches what the column allows.
	''' </summary>
	Private _LedgerId As Nullable(Of Integer)	'FK , DB Type int, Underlying DB Column name LedgerId
	''' <summary>
	''' The four audit fields have no logic attached: nothing in this class fills CreatedOn or
	''' LastModifiedOn, so whoever builds the instance supplies them.
	''' </summary>
	Private _CreatedBy As Nullable(Of Integer)		   	' DB Type int, Underlying DB Column name CreatedBy
	Private _CreatedOn As Nullable(Of DateTime)		   	' DB Type datetime, Underlying DB Column name CreatedOn
	Private _LastModifiedBy As Nullable(Of Integer)		   	' DB Type int, Underlying DB Column name LastModifiedBy
	Private _LastModifiedOn As Nullable(Of DateTime)		   	' DB Type datetime, Underlying DB Column name LastModifiedOn

	#End Region

	#Region "Constructors"
	''' <summary>
	''' Default constructor. Does not do anything
	''' </summary>

	Public Sub New()
	End Sub

	''' <summary>
	''' Full Constructor for x_BillCollectionDetail
	''' </summary>
	Public Sub New(billcollectiondetailid As Nullable(Of Integer), billcollectionid As Nullable(Of Integer), transactionid As Nullable(Of Integer), ledgerid As Nullable(Of Integer), createdby As Nullable(Of Integer), createdon As Nullable(Of DateTime), lastmodifiedby As Nullable(Of Integer), lastmodifiedon As Nullable(Of DateTime))

		' Arguments are copied to fields in declaration order. Six of the eight parameters are
		' Nullable(Of Integer), so passing, for example, ledgerid where transactionid belongs
		' compiles without complaint and stores each in the other's field; named arguments guard
		' against that.
		Me._BillCollectionDetailId = billcollectiondetailid
		Me._BillCollectionId = billcollectionid
		Me._TransactionId = transactionid
		Me._LedgerId = ledgerid
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
	End Sub

	#End Region


#Region "Public Properties"
#Region "Data Properties"
''' <summary>
''' Get/Set BillCollectionDetailId. 
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="BillCollectionDetailId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property BillCollectionDetailId() As Nullable(Of Integer)
	Get
		' Returns the stored value directly; after New() this is Nothing until the setter or the
		' full constructor supplies one.
		Return Me._BillCollectionDetailId
	End Get
	Set(value As Nullable(Of Integer)) 
		' Stores any value, including Nothing, even though the attribute lists the column as
		' read-only and identity; the setter itself makes no such distinction.
		Me._BillCollectionDetailId = value
  	End Set
End Property

''' <summary>
''' Get/Set BillCollectionId. 
''' IsForeignKey! FK TABLE Name: x_BillCollection  FK COLUMN Name: BillCollectionId 
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="BillCollectionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="BillCollectionId", FkTableName:="x_BillCollection", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property BillCollectionId() As Nullable(Of Integer)
	Get
		' HasValue is False on an instance made with New() until a value is assigned, even though
		' the attribute records the column as non-nullable.
		Return Me._BillCollectionId
	End Get
	Set(value As Nullable(Of Integer)) 
		Me._BillCollectionId = value
  	End Set
End Property

''' <summary>
''' Get/Set TransactionId. 
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property TransactionId() As Nullable(Of Integer)
	Get
		' Not flagged as a foreign key in its attribute, unlike the two neighbouring ids, though
		' its column is recorded as non-nullable.
		Return Me._TransactionId
	End Get
	Set(value As Nullable(Of Integer)) 
		Me._TransactionId = value
  	End Set
End Property

''' <summary>
''' Get/Set LedgerId. 
''' IsForeignKey! FK TABLE Name: x_Ledger  FK COLUMN Name: LedgerId 
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LedgerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LedgerId", FkTableName:="x_Ledger", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LedgerId() As Nullable(Of Integer)
	Get
		' HasValue is False when no ledger is linked; reading .Value without checking throws
		' InvalidOperationException, while GetValueOrDefault() returns 0.
		Return Me._LedgerId
	End Get
	Set(value As Nullable(Of Integer)) 
		Me._LedgerId = value
  	End Set
End Property

''' <summary>
''' Get/Set CreatedBy. 
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property CreatedBy() As Nullable(Of Integer)
	Get
		Return Me._CreatedBy
	End Get
	Set(value As Nullable(Of Integer)) 
		' Overridable like every property here; an override that skips the base setter leaves the
		' private field unchanged, and the field is reachable only through this class.
		Me._CreatedBy = value
  	End Set
End Property

''' <summary>
''' Get/Set CreatedOn. 
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property CreatedOn() As Nullable(Of DateTime)
	Get
		' Returns whatever was last assigned, with no conversion to the SqlDateTime type named in
		' the attribute.
		Return Me._CreatedOn
	End Get
	Set(value As Nullable(Of DateTime)) 
		' No range check is made, so a value below the SqlDateTime minimum, such as
		' DateTime.MinValue, is kept here unchanged.
		Me._CreatedOn = value
  	End Set
End Property

''' <summary>
''' Get/Set LastModifiedBy. 
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
	Get
		' Holds an integer only; the class does not relate it to CreatedBy or any other record.
		Return Me._LastModifiedBy
	End Get
	Set(value As Nullable(Of Integer)) 
		Me._LastModifiedBy = value
  	End Set
End Property

''' <summary>
''' Get/Set LastModifiedOn. 
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
	Get
		Return Me._LastModifiedOn
	End Get
	Set(value As Nullable(Of DateTime)) 
		' Set independently of LastModifiedBy, so one can be updated without the other; nothing
		' here keeps the pair in step or orders it after CreatedOn.
		Me._LastModifiedOn = value
  	End Set
End Property

#End Region
#End Region


End Class


End Namespace
