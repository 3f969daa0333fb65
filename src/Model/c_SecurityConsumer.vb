' Holds one security consumer row as an AdEntity subclass. Five private fields back five
' overridable properties, and each property carries AdDbColumnInfo metadata giving its column
' name, database type, size and null rule. Values come in through the five-argument constructor or
' the setters, and no accessor validates or converts them.
Imports System
Imports System.Data
Imports System.Data.SqlTypes

Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data.Sql

Namespace Model
	
	Public Class c_SecurityConsumer
        Inherits AdEntity
		
        Private _SecurityConsumerId As Nullable(Of Integer)
        Private _Title as String
        Private _Description as String
        Private _Value As Nullable(Of Decimal)
        Private _accountid As Nullable(Of Integer)
		
		
#Region "Constructors"
		
		''' <summary>
		''' Leaves every field unset: the Nullable fields report HasValue False and the strings are
		''' Nothing.
		''' </summary>
		Public Sub New()
			'EMPTY CONSTRUCTOR
		End Sub
		
		''' <summary>
		''' securityconsumerid and accountid have the same type, so a call that swaps them still
		''' compiles and stores the key in the account field.
		''' </summary>
		Public Sub New(ByVal securityconsumerid As Nullable(Of Integer), ByVal title As String, ByVal description As String, ByVal value As Nullable(Of Decimal), ByVal accountid As Nullable(Of Integer))
			Me._SecurityConsumerId = securityconsumerid
			Me._Title = title
			Me._Description = description
			Me._Value = value
			Me._accountid = accountid
		End Sub
		
#End Region
	
''' <summary>
''' Identity, auto-increment and read-only appear only in the attribute; the setter below still
''' stores any value, including Nothing. Precision 10 is the digit count of the largest Int32,
''' 2147483647.
''' </summary>
<AdDbColumnInfo("SecurityConsumerId", DbType:=DbType.Int32, ColumnSize:=4,isidentity:=True,isautoincrement:=True, _
  DataType:=GetType(Integer), IsPrimaryKey:=True,IsReadOnly:=True,allowdbnull:=False, _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), _
  NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")>    _
Public Overridable Property SecurityConsumerId() As Nullable(Of Integer)
    Get
        Return _SecurityConsumerId
    End Get
    Set(ByVal value As Nullable(Of Integer))
        _SecurityConsumerId = value
    End Set
End Property


''' <summary>
''' The attribute declares a varchar of at most 100 characters and no nulls, but the setter checks
''' neither, so a 150-character title is kept as given.
''' </summary>
<adDbColumnInfo("Title",dbtype:=System.Data.DbType.String, columnsize:=100, _
  datatype:=GetType(String), _
  providerspecificdatatype:=GetType(SqlTypes.SqlString) ,allowdbnull:=False, _
  NumericPrecision:=255, NumericScale:=255, CoreDbType:="varchar")>  _
Public Overridable Property Title() As String
    Get
        Return _Title
    End Get
    Set(ByVal value As String)
        _Title = value
    End Set
End Property


<adDbColumnInfo("Description",dbtype:=System.Data.DbType.String, columnsize:=1000, _
  datatype:=GetType(String), _
  providerspecificdatatype:=GetType(SqlTypes.SqlString) ,allowdbnull:=True, _
  NumericPrecision:=255, NumericScale:=255, CoreDbType:="varchar")>  _
Public Overridable Property Description() As String
    Get
        Return _Description
    End Get
    Set(ByVal value As String)
        _Description = value
    End Set
End Property


''' <summary>
''' Money takes 8 bytes with precision 19; an unassigned Value reads back with HasValue False, not
''' 0.
''' </summary>
<AdDbColumnInfo("Value", DbType:=DbType.Decimal, ColumnSize:=8, _
  DataType:=GetType(Decimal), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney),allowdbnull:=False, _
  NumericPrecision:=19, NumericScale:=255, CoreDbType:="money")> _
Public Overridable Property Value() As Nullable(Of Decimal)
    Get
        Return _Value
    End Get
    Set(ByVal value As Nullable(Of Decimal))
        _Value = value
    End Set
End Property

<AdDbColumnInfo("accountid", DbType:=DbType.Int32, ColumnSize:=4, _
  DataType:=GetType(Integer), _
  ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32),allowdbnull:=True, _
  NumericPrecision:=10, NumericScale:=255, CoreDbType:="int")>  _
Public Overridable Property accountid() As Nullable(Of Integer)
    Get
        Return _accountid
    End Get
    Set(ByVal value As Nullable(Of Integer))
        _accountid = value
    End Set
End Property
	
	End Class
	
End Namespace
