' Holds one modification-log record as plain in-memory values: the table and column that changed,
' the old and new text, who entered it, an accept/reject flag, the transaction date, audit stamps,
' an account reference and a passedby id. Each value sits in a private field that a public
' property reads and writes directly, with no validation, conversion or change tracking. Each
' property carries column metadata as AdDbColumnInfoAttribute, but nothing in this class reads it.
' An instance is filled either through the full constructor or through its properties after the
' empty constructor.
Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Runtime.CompilerServices


Namespace Model
''' <summary>
''' The class only stores values. A rule that the column metadata states, such as non-null or a size
''' limit, holds only if the code that fills or saves the object enforces it.
''' </summary>
Public Class b_modificationlogho


#Region " Variable Declaration "

''' <summary>
''' Nullable fields start as Nothing. That is how an object built with the empty constructor tells
''' an unset value apart from a real zero or False.
''' </summary>
Private _ModificationLogId As System.Nullable(Of Int32)
''' <summary>
''' String fields also start as Nothing until a value is assigned, either by the constructor or
''' through the property.
''' </summary>
Private _TableName As String
Private _ColumnName As String
Private _OldValue As String
Private _NewValue As String
Private _EnteredBy As System.Nullable(Of Int32)
''' <summary>
''' This flag has three states: True, False, or Nothing when it was never set.
''' </summary>
Private _AcceptRejectFlag As System.Nullable(Of Boolean)
Private _TransactionDate As System.Nullable(Of Date)
Private _CreatedBy As System.Nullable(Of Int32)
Private _CreatedOn As System.Nullable(Of Date)
Private _LastModifiedBy As System.Nullable(Of Int32)
Private _LastModifiedOn As System.Nullable(Of Date)
Private _accountid As System.Nullable(Of Int32)
Private _passedby As System.Nullable(Of Int32)

#End Region

#Region " Constructors "

''' <summary>
''' Leaves every field Nothing. Callers then assign values through the properties, in any order,
''' since no property reads or depends on another.
''' </summary>
Public Sub New()
End Sub

''' <summary>
''' Arguments map to fields strictly by position, and several neighbours share a type. createdby,
''' lastmodifiedby, accountid and passedby are all Nullable Int32, and createdon and lastmodifiedon
''' are both Nullable Date. Swapping two of them compiles without error and puts the values in the
''' wrong fields.
''' </summary>
Public Sub New(ByVal modificationlogid As System.Nullable(Of Int32), ByVal tablename As String, ByVal columnname As String, ByVal oldvalue As String, ByVal newvalue As String, ByVal enteredby As System.Nullable(Of Int32), ByVal acceptrejectflag As System.Nullable(Of Boolean), ByVal transactiondate As System.Nullable(Of Date), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of Date), ByVal accountid As System.Nullable(Of Int32), ByVal passedby As System.Nullable(Of Int32))

    ' The constructor writes the fields, not the properties, so an overriding setter in a derived
    ' class does not run for these initial values. Each argument is stored as given, including
    ' Nothing, and none is checked against the AllowDbNull or ColumnSize figures on the
    ' properties.
    Me._ModificationLogId = modificationlogid
    Me._TableName = tablename
    Me._ColumnName = columnname
    Me._OldValue = oldvalue
    Me._NewValue = newvalue
    Me._EnteredBy = enteredby
    Me._AcceptRejectFlag = acceptrejectflag
    Me._TransactionDate = transactiondate
    Me._CreatedBy = createdby
    Me._CreatedOn = createdon
    Me._LastModifiedBy = lastmodifiedby
    Me._LastModifiedOn = lastmodifiedon
    Me._accountid = accountid
    Me._passedby = passedby

End Sub

#End Region

#Region " Poperties "

''' <summary>
''' The attribute describes this column as an identity, auto-increment, read-only primary key. The
''' setter below still accepts any value, including Nothing, and the class does nothing to keep the
''' two in agreement.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ModificationLogId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
Public Overridable Property ModificationLogId() As System.Nullable(Of Int32)

    Get
        ' The getter returns the stored Nullable as is. A caller must check HasValue before
        ' reading Value, or an unset id raises an exception at that point.
        Return (Me._ModificationLogId)
    End Get

    Set(ByVal value As System.Nullable(Of Int32))

                    Me._ModificationLogId = value

    End Set
End Property

''' <summary>
''' ColumnSize 50 is not enforced here. A table name longer than 50 characters is kept whole in the
''' object.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="TableName", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
Public Overridable Property TableName() As String

    Get
        Return (Me._TableName)
    End Get

    Set(ByVal value As String)

                    Me._TableName = value

    End Set
End Property

''' <summary>
''' Like TableName, this column is marked non-nullable with size 50, but the setter accepts Nothing
''' and strings of any length.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ColumnName", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
Public Overridable Property ColumnName() As String

    Get
        Return (Me._ColumnName)
    End Get

    Set(ByVal value As String)

                    Me._ColumnName = value

    End Set
End Property

''' <summary>
''' OldValue and NewValue are the only string columns whose metadata allows null. Their size of 100
''' is not checked either, so the full text passed in is what the object holds.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="OldValue", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
Public Overridable Property OldValue() As String

    Get
        Return (Me._OldValue)
    End Get

    Set(ByVal value As String)

                    Me._OldValue = value

    End Set
End Property

<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="NewValue", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>  _
Public Overridable Property NewValue() As String

    Get
        Return (Me._NewValue)
    End Get

    Set(ByVal value As String)

                    Me._NewValue = value

    End Set
End Property

''' <summary>
''' The metadata marks EnteredBy as non-nullable, yet the field stays Nothing until a caller assigns
''' it.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EnteredBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
Public Overridable Property EnteredBy() As System.Nullable(Of Int32)

    Get
        Return (Me._EnteredBy)
    End Get

    Set(ByVal value As System.Nullable(Of Int32))

                    Me._EnteredBy = value

    End Set
End Property

''' <summary>
''' The metadata describes a bit column that disallows null, while the property type still permits
''' Nothing as a third state.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="AcceptRejectFlag", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>  _
Public Overridable Property AcceptRejectFlag() As System.Nullable(Of Boolean)

    Get
        Return (Me._AcceptRejectFlag)
    End Get

    Set(ByVal value As System.Nullable(Of Boolean))

                    Me._AcceptRejectFlag = value

    End Set
End Property

''' <summary>
''' TransactionDate is likewise non-nullable in its metadata and unchecked in the class. A Date
''' value is stored exactly as passed, with no rounding or range check.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransactionDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
Public Overridable Property TransactionDate() As System.Nullable(Of Date)

    Get
        Return (Me._TransactionDate)
    End Get

    Set(ByVal value As System.Nullable(Of Date))

                    Me._TransactionDate = value

    End Set
End Property

''' <summary>
''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn all allow null in their metadata, so
''' leaving them Nothing matches their column description.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
Public Overridable Property CreatedBy() As System.Nullable(Of Int32)

    Get
        Return (Me._CreatedBy)
    End Get

    Set(ByVal value As System.Nullable(Of Int32))

                    Me._CreatedBy = value

    End Set
End Property

<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
Public Overridable Property CreatedOn() As System.Nullable(Of Date)

    Get
        Return (Me._CreatedOn)
    End Get

    Set(ByVal value As System.Nullable(Of Date))

                    Me._CreatedOn = value

    End Set
End Property

''' <summary>
''' None of the audit properties stamps itself. Writing another property does not update
''' LastModifiedBy or LastModifiedOn; callers set them explicitly.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)

    Get
        Return (Me._LastModifiedBy)
    End Get

    Set(ByVal value As System.Nullable(Of Int32))

                    Me._LastModifiedBy = value

    End Set
End Property

<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>  _
Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)

    Get
        Return (Me._LastModifiedOn)
    End Get

    Set(ByVal value As System.Nullable(Of Date))

                    Me._LastModifiedOn = value

    End Set
End Property

''' <summary>
''' Its attribute is the only one that records a foreign key, pointing at AccountId in b_Account. No
''' lookup or existence check happens here, so any Int32 or Nothing is stored.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="accountid", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
Public Overridable Property accountid() As System.Nullable(Of Int32)

    Get
        Return (Me._accountid)
    End Get

    Set(ByVal value As System.Nullable(Of Int32))

                    Me._accountid = value

    End Set
End Property

''' <summary>
''' passedby has no foreign-key entry in its metadata, unlike accountid, even though both are
''' nullable Int32 ids.
''' </summary>
<AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="passedby", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>  _
Public Overridable Property passedby() As System.Nullable(Of Int32)

    Get
        Return (Me._passedby)
    End Get

    Set(ByVal value As System.Nullable(Of Int32))

                    ' Like every other setter, this one stores the value unchanged, so writing any
                    ' property of this class triggers no further side effect.
                    Me._passedby = value

    End Set
End Property

#End Region

#Region " Methods "

#End Region

End Class
End Namespace
