#Region "References"

Imports System
Imports Pelravia.Bank.Model

#End Region


Namespace Model


#Region "sh_Joint"

''' <summary>
''' Holds one joint record: an id, the owning member's id, a name, three address lines and an age,
''' each exposed as a property over a private backing field. Objects are filled either through the
''' parameterless constructor and the setters, or all at once through the seven-argument
''' constructor. Each property carries column metadata; JointId is marked as the read-only,
''' auto-increment identity primary key, and MemberId as a foreign key to MemberId in sh_Member. The
''' numeric fields are nullable, so a missing database value is held as no value instead of zero.
''' </summary>
Public Class sh_Joint

#Region "Constructors"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The arguments map one to one, in order, to the backing fields without any checks; JointId is
    ''' accepted here even though its metadata marks it as an identity the database generates.
    ''' </summary>
    Public Sub New(ByVal jointid As Int32?, ByVal memberid As Int32?, ByVal jointname As String, ByVal address1 As String, ByVal address2 As String, ByVal address3 As String, ByVal age As Int32?)
        _JointId = jointid
        _MemberId = memberid
        _JointName = jointname
        _Address1 = address1
        _Address2 = address2
        _Address3 = address3
        _Age = age
    End Sub

#End Region

#Region "Properties"

    Private _JointId As Int32?
    ''' <summary>
    ''' ColumnOrdinal is 0 on every property of this class, so the column name, not the ordinal,
    ''' identifies each column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="JointId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property JointId() As Int32?
        Get
            Return _JointId
        End Get
        Set(ByVal value As Int32?)
            _JointId = value
        End Set
    End Property

    Private _MemberId As Int32?
    ''' <summary>
    ''' AllowDbNull is True, so a joint may have no member; the nullable type holds that case as no
    ''' value.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="MemberId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="MemberId", FkTableName:="sh_Member", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property MemberId() As Int32?
        Get
            Return _MemberId
        End Get
        Set(ByVal value As Int32?)
            _MemberId = value
        End Set
    End Property

    Private _JointName As String
    ''' <summary>
    ''' ColumnSize gives the varchar length: 100 for the name and 50 for each address line. The
    ''' setters accept a string of any length.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="JointName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property JointName() As String
        Get
            Return _JointName
        End Get
        Set(ByVal value As String)
            _JointName = value
        End Set
    End Property

    Private _Address1 As String
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address1", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Address1() As String
        Get
            Return _Address1
        End Get
        Set(ByVal value As String)
            _Address1 = value
        End Set
    End Property

    Private _Address2 As String
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address2", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Address2() As String
        Get
            Return _Address2
        End Get
        Set(ByVal value As String)
            _Address2 = value
        End Set
    End Property

    Private _Address3 As String
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address3", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Address3() As String
        Get
            Return _Address3
        End Get
        Set(ByVal value As String)
            _Address3 = value
        End Set
    End Property

    Private _Age As Int32?
    ''' <summary>
    ''' Age is nullable in both the property type and the column metadata, so an unknown age is kept
    ''' as no value rather than 0.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Age", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property Age() As Int32?
        Get
            Return _Age
        End Get
        Set(ByVal value As Int32?)
            _Age = value
        End Set
    End Property


#End Region

End Class

#End Region

End Namespace
