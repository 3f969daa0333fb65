' Holds one agent record as eight nullable values, each exposed through an overridable property
' whose AdDbColumnInfo attribute describes a matching database column by name, type, size and
' nullability. Values go in all at once through the eight-argument constructor or one at a time
' through the setters, and the getters return them unchanged. No member validates, converts or
' cross-checks anything, so attribute flags such as AllowDbNull and IsReadOnly describe the column
' but this class does not enforce them. Option Strict On makes every assignment here type-checked
' at compile time, with no implicit narrowing conversions or late binding.
Option Strict On
Imports System
Namespace Model
''' <summary>
''' The class is not sealed and every property is Overridable, so a derived class can intercept any
''' get or set. The fields stay private, so an override must go through the base property to reach
''' the stored value.
''' </summary>
Public Class b_Agent

#Region " Variable Declarations "
    ''' <summary>
    ''' Backing fields, one per described column. Each is Nullable, so HasValue False is a separate
    ''' state from 0 or DateTime.MinValue, and a caller can tell an unset value apart from a stored
    ''' zero.
    ''' </summary>
    Private _AgentId As Nullable(Of Integer)
    Private _AccountId As Nullable(Of Integer)
    Private _SecurityAccountId As Nullable(Of Integer)
    Private _DepositAccountId As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of DateTime)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of DateTime)
#End Region

#Region " Constructors "
    ''' <summary>
    ''' Leaves all eight fields as Nothing, so HasValue is False on every property until a setter or
    ''' the other constructor assigns it.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies the arguments into the fields by position with no checks. The parameter order matches
    ''' the field order, so swapping two Integer arguments at a call site still compiles but stores
    ''' values under the wrong properties. For example, New(Nothing, 5, Nothing, Nothing, Nothing,
    ''' Nothing, Nothing, Nothing) gives an agent with no AgentId and AccountId 5.
    ''' </summary>
    Public Sub New(ByVal agentid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal securityaccountid As Nullable(Of Integer), ByVal depositaccountid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        _AgentId = agentid
        _AccountId = accountid
        _SecurityAccountId = securityaccountid
        _DepositAccountId = depositaccountid
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub
#End Region

#Region " Public Members "

    ''' <summary>
    ''' Marks AgentId as identity, auto-increment, primary key and read-only. ColumnSize 4 is the
    ''' byte width of an Int32, and NumericPrecision 10 is the digit count of its maximum,
    ''' 2,147,483,647.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, _
     ColumnDescription:="", _
      ColumnName:="AgentId", _
      ColumnOrdinal:=0, _
        ColumnSize:=4, _
         IsUnique:=False, _
          IsKey:=False, _
         AllowDbNull:=False, _
         IsIdentity:=True, _
      IsAutoIncrement:=True, _
         DataTypeName:=Nothing, _
         DataType:=GetType(Integer), _
         IsPrimaryKey:=True, _
         HasDefaultValue:=False, _
         DefaultValue:=Nothing, _
         IsReadOnly:=True, _
         IsForeignKey:=False, _
         FkColumnName:=Nothing, _
         FkTableName:=Nothing, _
         NumericPrecision:=10, _
         NumericScale:=255, _
         ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
         CoreDbType:="int" _
         )> _
    Public Overridable Property AgentId() As Nullable(Of Integer)
        Get
            Return _AgentId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            ' The setter assigns any value despite IsReadOnly and IsIdentity in the attribute, so
            ' any caller can change the key held in memory.
            _AgentId = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the later columns, AccountId is flagged AllowDbNull False, yet the property type is
    ''' still Nullable and nothing in this class stops Nothing from being stored.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, _
     ColumnDescription:="", _
      ColumnName:="AccountId", _
      ColumnOrdinal:=0, _
        ColumnSize:=4, _
         IsUnique:=False, _
          IsKey:=False, _
         AllowDbNull:=False, _
         IsIdentity:=False, _
      IsAutoIncrement:=False, _
         DataTypeName:=Nothing, _
         DataType:=GetType(Integer), _
         IsPrimaryKey:=False, _
         HasDefaultValue:=False, _
         DefaultValue:=Nothing, _
         IsReadOnly:=False, _
         IsForeignKey:=False, _
         FkColumnName:=Nothing, _
         FkTableName:=Nothing, _
         NumericPrecision:=10, _
         NumericScale:=255, _
         ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
         CoreDbType:="int" _
         )> _
    Public Overridable Property AccountId() As Nullable(Of Integer)
        Get
            Return _AccountId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _AccountId = Value
        End Set
    End Property

    ''' <summary>
    ''' SecurityAccountId and DepositAccountId below are nullable integers with IsForeignKey False
    ''' and no FkTableName or FkColumnName, so the attribute itself records no link to another
    ''' table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, _
     ColumnDescription:="", _
      ColumnName:="SecurityAccountId", _
      ColumnOrdinal:=0, _
        ColumnSize:=4, _
         IsUnique:=False, _
          IsKey:=False, _
         AllowDbNull:=True, _
         IsIdentity:=False, _
      IsAutoIncrement:=False, _
         DataTypeName:=Nothing, _
         DataType:=GetType(Integer), _
         IsPrimaryKey:=False, _
         HasDefaultValue:=False, _
         DefaultValue:=Nothing, _
         IsReadOnly:=False, _
         IsForeignKey:=False, _
         FkColumnName:=Nothing, _
         FkTableName:=Nothing, _
         NumericPrecision:=10, _
         NumericScale:=255, _
         ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
         CoreDbType:="int" _
         )> _
    Public Overridable Property SecurityAccountId() As Nullable(Of Integer)
        Get
            Return _SecurityAccountId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _SecurityAccountId = Value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.Int32, _
     ColumnDescription:="", _
      ColumnName:="DepositAccountId", _
      ColumnOrdinal:=0, _
        ColumnSize:=4, _
         IsUnique:=False, _
          IsKey:=False, _
         AllowDbNull:=True, _
         IsIdentity:=False, _
      IsAutoIncrement:=False, _
         DataTypeName:=Nothing, _
         DataType:=GetType(Integer), _
         IsPrimaryKey:=False, _
         HasDefaultValue:=False, _
         DefaultValue:=Nothing, _
         IsReadOnly:=False, _
         IsForeignKey:=False, _
         FkColumnName:=Nothing, _
         FkTableName:=Nothing, _
         NumericPrecision:=10, _
         NumericScale:=255, _
         ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
         CoreDbType:="int" _
         )> _
    Public Overridable Property DepositAccountId() As Nullable(Of Integer)
        Get
            Return _DepositAccountId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            ' Assigning Nothing is accepted here and agrees with AllowDbNull True in the attribute
            ' above.
            _DepositAccountId = Value
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy and LastModifiedBy are Int32 columns, and CreatedOn and LastModifiedOn are
    ''' DateTime columns. This class never fills any of them itself, so they hold only what a caller
    ''' passes in.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.Int32, _
     ColumnDescription:="", _
      ColumnName:="CreatedBy", _
      ColumnOrdinal:=0, _
        ColumnSize:=4, _
         IsUnique:=False, _
          IsKey:=False, _
         AllowDbNull:=True, _
         IsIdentity:=False, _
      IsAutoIncrement:=False, _
         DataTypeName:=Nothing, _
         DataType:=GetType(Integer), _
         IsPrimaryKey:=False, _
         HasDefaultValue:=False, _
         DefaultValue:=Nothing, _
         IsReadOnly:=False, _
         IsForeignKey:=False, _
         FkColumnName:=Nothing, _
         FkTableName:=Nothing, _
         NumericPrecision:=10, _
         NumericScale:=255, _
         ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
         CoreDbType:="int" _
         )> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return _CreatedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' CreatedOn maps to SQL datetime through SqlDateTime with ColumnSize 8. The property keeps the
    ''' full .NET DateTime, so datetime's 1/300-second rounding and narrower range apply only where
    ''' the value is converted, not here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, _
     ColumnDescription:="", _
      ColumnName:="CreatedOn", _
      ColumnOrdinal:=0, _
        ColumnSize:=8, _
         IsUnique:=False, _
          IsKey:=False, _
         AllowDbNull:=True, _
         IsIdentity:=False, _
      IsAutoIncrement:=False, _
         DataTypeName:=Nothing, _
         DataType:=GetType(DateTime), _
         IsPrimaryKey:=False, _
         HasDefaultValue:=False, _
         DefaultValue:=Nothing, _
         IsReadOnly:=False, _
         IsForeignKey:=False, _
         FkColumnName:=Nothing, _
         FkTableName:=Nothing, _
         NumericPrecision:=23, _
         NumericScale:=3, _
         ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
         CoreDbType:="datetime" _
         )> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return _CreatedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            ' No range check is made, so a DateTime earlier than datetime's minimum is held
            ' without complaint.
            _CreatedOn = Value
        End Set
    End Property

    <AdDbColumnInfo(DbType:=DbType.Int32, _
     ColumnDescription:="", _
      ColumnName:="LastModifiedBy", _
      ColumnOrdinal:=0, _
        ColumnSize:=4, _
         IsUnique:=False, _
          IsKey:=False, _
         AllowDbNull:=True, _
         IsIdentity:=False, _
      IsAutoIncrement:=False, _
         DataTypeName:=Nothing, _
         DataType:=GetType(Integer), _
         IsPrimaryKey:=False, _
         HasDefaultValue:=False, _
         DefaultValue:=Nothing, _
         IsReadOnly:=False, _
         IsForeignKey:=False, _
         FkColumnName:=Nothing, _
         FkTableName:=Nothing, _
         NumericPrecision:=10, _
         NumericScale:=255, _
         ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
         CoreDbType:="int" _
         )> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            _LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Carries the same datetime metadata as CreatedOn. No code here keeps it at or after
    ''' CreatedOn, or updates it when another property changes.
    ''' </summary>
    <AdDbColumnInfo(DbType:=DbType.DateTime, _
     ColumnDescription:="", _
      ColumnName:="LastModifiedOn", _
      ColumnOrdinal:=0, _
        ColumnSize:=8, _
         IsUnique:=False, _
          IsKey:=False, _
         AllowDbNull:=True, _
         IsIdentity:=False, _
      IsAutoIncrement:=False, _
         DataTypeName:=Nothing, _
         DataType:=GetType(DateTime), _
         IsPrimaryKey:=False, _
         HasDefaultValue:=False, _
         DefaultValue:=Nothing, _
         IsReadOnly:=False, _
         IsForeignKey:=False, _
         FkColumnName:=Nothing, _
         FkTableName:=Nothing, _
         NumericPrecision:=23, _
         NumericScale:=3, _
         ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
         CoreDbType:="datetime" _
         )> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            _LastModifiedOn = Value
        End Set
    End Property
#End Region

#Region " Friend Methods "
#End Region

#Region " Private Methods "
#End Region

End Class
End Namespace
