' Holds one row of committee member type data as a simple in-memory object: nine private Nullable
' or String fields, each exposed through an Overridable property that only reads or writes its
' field. Each property carries an AdDbColumnInfoAttribute whose arguments record the matching
' database column's name, DbType, size, nullability, key and identity flags, and provider type.
' The class performs no validation, conversion or database access. It neither reads those
' attributes nor enforces the limits they describe. Objects can be filled one property at a time
' after the empty constructor, or all at once through the nine-argument constructor.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports AdDataAccessComponent

Namespace Model


''' <summary>
''' Public and non-sealed, with every property Overridable, so a subclass can replace any getter or
''' setter.
''' </summary>
Public Class p_CommitteeMemberType

#Region " Member Properties "

    ''' <summary>
    ''' Nullable(Of Integer) lets an object whose key has not been set report no key at all, which
    ''' is distinct from a key of zero; the empty constructor leaves it Nothing.
    ''' </summary>
    Private _CommitteeMemberTypeId As Nullable(Of Integer)

    Private _Code As String

    Private _Name As String

    Private _Remarks As String

    ''' <summary>
    ''' Kept as Nullable although the attribute on Status declares AllowDbNull False, so an unset
    ''' Status can exist in memory; this class does not reject it.
    ''' </summary>
    Private _Status As Nullable(Of Integer)

    ''' <summary>
    ''' The four audit fields stay Nothing until a caller sets them; nothing in this class stamps a
    ''' user or time on construction or assignment.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Integer)

    Private _CreatedOn As Nullable(Of DateTime)

    Private _LastModifiedBy As Nullable(Of Integer)

    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Leaves every field at its default of Nothing, for the Nullable and String fields alike, so
    ''' the object starts with no value for any column.
    ''' </summary>
    Public Sub New()
    End Sub 

    ''' <summary>
    ''' Parameters follow the order in which the fields and properties are declared. Callers passing
    ''' positional arguments must keep that order, because several adjacent parameters share a type
    ''' and a swap would still compile; for example, code, name and remarks are all String.
    ''' </summary>
    Public Sub New( _
        ByVal committeemembertypeid As Nullable(Of Integer), _
        ByVal code As String, _
        ByVal name As String, _
        ByVal remarks As String, _
        ByVal status As Nullable(Of Integer), _
        ByVal createdby As Nullable(Of Integer), _
        ByVal createdon As Nullable(Of DateTime), _
        ByVal lastmodifiedby As Nullable(Of Integer), _
        ByVal lastmodifiedon As Nullable(Of DateTime))

         ' Each argument is stored as given, with no trimming or length check, so a Code longer
         ' than the 10 characters its column attribute declares is kept intact here.
         Me._CommitteeMemberTypeId = committeemembertypeid
         Me._Code = code
         Me._Name = name
         Me._Remarks = remarks
         Me._Status = status
         Me._CreatedBy = createdby
         Me._CreatedOn = createdon
         Me._LastModifiedBy = lastmodifiedby
         Me._LastModifiedOn = lastmodifiedon

    End Sub

#End Region

#Region " Public Member Properties "
    
    ''' <summary>
    ''' Declares this column as identity, auto-increment, primary key and read-only, with
    ''' AllowDbNull False. The property below still has a public setter that stores whatever value
    ''' is assigned, so these flags are descriptions only within this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                             ColumnDescription:="", ColumnName:="CommitteeMemberTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
                             IsKey:=False, _
                             AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, _
                             DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, _
                             DefaultValue:=Nothing, IsReadOnly:=True, _
                             IsForeignKey:=False, FkColumnName:=Nothing, _
                             FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
                             CoreDbType:="int")> _
    Public Overridable Property CommitteeMemberTypeId() As Nullable(Of Integer)
        Get
            Return Me._CommitteeMemberTypeId
        End Get
        Set (ByVal Value As Nullable(Of Integer))
            ' Assigning Nothing clears the key, giving this field the same state it has after the
            ' empty constructor.
            Me._CommitteeMemberTypeId = Value
        End Set
    End Property

    ''' <summary>
    ''' ColumnSize 10 with CoreDbType varchar gives the declared column width. The NumericPrecision
    ''' and NumericScale values of 255 are set alike on all three string columns in this class.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                             ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, _
                             IsKey:=False, _
                             AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
                             DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, _
                             DefaultValue:=Nothing, IsReadOnly:=False, _
                             IsForeignKey:=False, FkColumnName:=Nothing, _
                             FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), _
                             CoreDbType:="varchar")> _
    Public Overridable Property Code() As String
        Get
            Return Me._Code
        End Get
        Set (ByVal Value As String)
            Me._Code = Value
        End Set
    End Property

    ''' <summary>
    ''' Same shape as Code apart from ColumnName and a ColumnSize of 100; AllowDbNull is False, yet
    ''' the String field can still hold Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                             ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, _
                             IsKey:=False, _
                             AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
                             DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, _
                             DefaultValue:=Nothing, IsReadOnly:=False, _
                             IsForeignKey:=False, FkColumnName:=Nothing, _
                             FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), _
                             CoreDbType:="varchar")> _
    Public Overridable Property Name() As String
        Get
            Return Me._Name
        End Get
        Set (ByVal Value As String)
            Me._Name = Value
        End Set
    End Property

    ''' <summary>
    ''' The only string column declared with AllowDbNull True, so a Nothing value here agrees with
    ''' the column description, unlike Code and Name.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                             ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, _
                             IsKey:=False, _
                             AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
                             DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, _
                             DefaultValue:=Nothing, IsReadOnly:=False, _
                             IsForeignKey:=False, FkColumnName:=Nothing, _
                             FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), _
                             CoreDbType:="varchar")> _
    Public Overridable Property Remarks() As String
        Get
            Return Me._Remarks
        End Get
        Set (ByVal Value As String)
            Me._Remarks = Value
        End Set
    End Property

    ''' <summary>
    ''' An int column with NumericPrecision 10, the same precision used on every int column in this
    ''' class; AllowDbNull is False here, in contrast to the CreatedBy and LastModifiedBy integer
    ''' columns.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                             ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
                             IsKey:=False, _
                             AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
                             DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, _
                             DefaultValue:=Nothing, IsReadOnly:=False, _
                             IsForeignKey:=False, FkColumnName:=Nothing, _
                             FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
                             CoreDbType:="int")> _
    Public Overridable Property Status() As Nullable(Of Integer)
        Get
            Return Me._Status
        End Get
        Set (ByVal Value As Nullable(Of Integer))
            Me._Status = Value
        End Set
    End Property
 
    ''' <summary>
    ''' Declared nullable in its attribute, like LastModifiedBy, so Nothing for an unset creator
    ''' agrees with the column description.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                             ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
                             IsKey:=False, _
                             AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
                             DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, _
                             DefaultValue:=Nothing, IsReadOnly:=False, _
                             IsForeignKey:=False, FkColumnName:=Nothing, _
                             FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
                             CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return Me._CreatedBy
        End Get
        Set (ByVal Value As Nullable(Of Integer))
            Me._CreatedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' The only column whose attribute sets HasDefaultValue True. ColumnSize 8 with
    ''' NumericPrecision 23 and NumericScale 3 describes the datetime column, and the getter returns
    ''' Nothing until a value is assigned, whatever default is declared.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, _
                             ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, _
                             IsKey:=False, _
                             AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
                             DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=True, _
                             DefaultValue:=0, IsReadOnly:=False, _
                             IsForeignKey:=False, FkColumnName:=Nothing, _
                             FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), _
                             CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
        Get
            Return Me._CreatedOn
        End Get
        Set (ByVal Value As Nullable(Of DateTime))
            Me._CreatedOn = Value
        End Set
    End Property
 
    ''' <summary>
    ''' Paired with LastModifiedOn; both are declared nullable in their attributes, and this class
    ''' updates neither when another property changes.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                             ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, _
                             IsKey:=False, _
                             AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
                             DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, _
                             DefaultValue:=Nothing, IsReadOnly:=False, _
                             IsForeignKey:=False, FkColumnName:=Nothing, _
                             FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), _
                             CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            Return Me._LastModifiedBy
        End Get
        Set (ByVal Value As Nullable(Of Integer))
            Me._LastModifiedBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike CreatedOn, HasDefaultValue is False here, so no default is declared for this column.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, _
                             ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, _
                             IsKey:=False, _
                             AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
                             DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, _
                             DefaultValue:=Nothing, IsReadOnly:=False, _
                             IsForeignKey:=False, FkColumnName:=Nothing, _
                             FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), _
                             CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set (ByVal Value As Nullable(Of DateTime))
            ' Stores the value as given, including Nothing; this setter applies no range check
            ' against the SqlDateTime provider type named in the attribute.
            Me._LastModifiedOn = Value
        End Set
    End Property

#End Region

End Class

End Namespace
