' Holds one row's worth of values for a record that links two other tables, with a caption, an
' integer sequence value and creation and modification audit fields. Values enter through the
' nine-argument constructor or the property setters and leave through the getters. No method
' computes, converts or validates anything. Each property carries an AdDbColumnInfoAttribute that
' records the column's name, database type, size, nullability and key role. The class itself
' neither reads nor enforces that metadata, and callers need no particular order of calls.
#Region " Imports "

Imports System
Imports System.Nullable

#End Region

Namespace Model

#Region " p_LoanAnnexColHeading "

''' <summary>
''' Every property is a Nullable or a String, so any value can be Nothing in memory. That includes
''' the key and the columns whose attribute says AllowDbNull is False.
''' </summary>
Public Class p_LoanAnnexColHeading

#Region " Constructors "

    ''' <summary>
    ''' Leaves all nine backing fields at Nothing, so the instance has no key, no foreign keys and
    ''' no audit values until the setters fill them in.
    ''' </summary>
    Public Sub New()
        ' Nothing for now
    End Sub


    ''' <summary>
    ''' Takes the values in the same order as the properties are declared and checks none of them.
    ''' For example, passing Nothing for loanannexid gives an object whose LoanAnnexId is unset.
    ''' </summary>
    Public Sub New( _
        ByVal loanannexcolheadingid As Nullable(Of Integer), _
        ByVal loanannexid As Nullable(Of Integer), _
        ByVal colheadingid As Nullable(Of Integer), _
        ByVal caption As String, _
        ByVal seqno As Nullable(Of Integer), _
        ByVal createdby As Nullable(Of Integer), _
        ByVal createdon As Nullable(Of DateTime), _
        ByVal lastmodifiedby As Nullable(Of Integer), _
        ByVal lastmodifiedon As Nullable(Of DateTime))
 
        ' Writes go straight to the backing fields rather than through the Overridable properties,
        ' so a subclass that overrides a setter does not see these initial values pass through its
        ' override.
        _LoanAnnexColHeadingId = loanannexcolheadingid
        _LoanAnnexId = loanannexid
        _ColHeadingId = colheadingid
        ' Caption is kept exactly as passed: no trimming and no check against the size of 255
        ' declared in its attribute. Nothing stays Nothing.
        _Caption = caption
        _SeqNo = seqno
        _CreatedBy = createdby
        ' CreatedOn is not given a default here even though its attribute declares
        ' HasDefaultValue. A Nothing argument leaves the field as Nothing.
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region " Public Properties "

''' <summary>
''' Provides access to LoanAnnexColHeadingId.
''' </summary>
       	<AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="LoanAnnexColHeadingId", _
    ColumnOrdinal:=0, _
    ColumnSize:=4, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=False, _
    IsIdentity:=True, _
    IsAutoIncrement:=True, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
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
    Public Overridable Property LoanAnnexColHeadingId() As Nullable(Of Integer)
        Get
            ' Returns Nothing until the full constructor or the setter has assigned a value, for
            ' instance right after calling New() with no arguments.
            Return _LoanAnnexColHeadingId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Stores any value, including Nothing, even though the attribute flags this column as
            ' identity, auto-increment and read-only. The object does not enforce those flags.
            _LoanAnnexColHeadingId = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for the column that the attribute marks as the primary key.
    ''' </summary>
    Private _LoanAnnexColHeadingId As Nullable(Of Integer)

''' <summary>
''' Provides access to LoanAnnexId.
''' </summary>
       	<AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="LoanAnnexId", _
    ColumnOrdinal:=0, _
    ColumnSize:=4, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=False, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=True, _
    FkColumnName:="LoanAnnexId", _
    FkTableName:="p_LoanAnnex", _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int" _
    )> _
    Public Overridable Property LoanAnnexId() As Nullable(Of Integer)
        Get
            Return _LoanAnnexId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Accepts any integer or Nothing, and changing it leaves every other field untouched.
            _LoanAnnexId = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for the value that the attribute describes as a foreign key to column
    ''' LoanAnnexId of table p_LoanAnnex. Nothing here checks that a matching row exists.
    ''' </summary>
    Private _LoanAnnexId As Nullable(Of Integer)

''' <summary>
''' Provides access to ColHeadingId.
''' </summary>
       	<AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="ColHeadingId", _
    ColumnOrdinal:=0, _
    ColumnSize:=4, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=False, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=True, _
    FkColumnName:="ColHeadingId", _
    FkTableName:="p_ColHeading", _
    NumericPrecision:=10, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
    CoreDbType:="int" _
    )> _
    Public Overridable Property ColHeadingId() As Nullable(Of Integer)
        Get
            Return _ColHeadingId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Same behaviour as the LoanAnnexId setter: the value is stored with no lookup or
            ' range check.
            _ColHeadingId = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for the value that the attribute describes as a foreign key to column
    ''' ColHeadingId of table p_ColHeading.
    ''' </summary>
    Private _ColHeadingId As Nullable(Of Integer)

''' <summary>
''' Provides access to Caption.
''' </summary>
       	<AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.String, _
    ColumnDescription:="", _
    ColumnName:="Caption", _
    ColumnOrdinal:=0, _
    ColumnSize:=255, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=False, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.String), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=False, _
    DefaultValue:=Nothing, _
    IsReadOnly:=False, _
    IsForeignKey:=False, _
    FkColumnName:=Nothing, _
    FkTableName:=Nothing, _
    NumericPrecision:=255, _
    NumericScale:=255, _
    ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
    CoreDbType:="varchar" _
    )> _
    Public Overridable Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            ' A value longer than 255 characters is stored in full, since the declared column size
            ' is never applied.
            _Caption = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for the only reference-typed property, so it is Nothing rather than an empty
    ''' Nullable when unset.
    ''' </summary>
    Private _Caption As String

''' <summary>
''' Provides access to SeqNo.
''' </summary>
       	<AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.Int32, _
    ColumnDescription:="", _
    ColumnName:="SeqNo", _
    ColumnOrdinal:=0, _
    ColumnSize:=4, _
    IsUnique:=False, _
    IsKey:=False, _
    AllowDbNull:=False, _
    IsIdentity:=False, _
    IsAutoIncrement:=False, _
    DataTypeName:=Nothing, _
    DataType:=GetType(System.Int32), _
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
    Public Overridable Property SeqNo() As Nullable(Of Integer)
        Get
            Return _SeqNo
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Zero, negative values and the same number on several instances are all accepted,
            ' because no range or uniqueness check exists at this level.
            _SeqNo = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for SeqNo. It is Nullable even though the attribute marks the column as not
    ''' allowing nulls.
    ''' </summary>
    Private _SeqNo As Nullable(Of Integer)

''' <summary>
''' Provides access to CreatedBy.
''' </summary>
       	<AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.Int32, _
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
    DataType:=GetType(System.Int32), _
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
        Set(ByVal value As Nullable(Of Integer))
            ' Setting CreatedBy does not touch CreatedOn. The two audit halves are independent,
            ' and a caller must set both.
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for CreatedBy. Its attribute allows nulls, so Nothing here matches the
    ''' declared column.
    ''' </summary>
    Private _CreatedBy As Nullable(Of Integer)

''' <summary>
''' Provides access to CreatedOn.
''' </summary>
       	<AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.DateTime, _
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
    DataType:=GetType(System.DateTime), _
    IsPrimaryKey:=False, _
    HasDefaultValue:=True, _
    DefaultValue:=0, _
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
        Set(ByVal value As Nullable(Of DateTime))
            ' The time is stored as given, with no conversion to a different time zone and no
            ' rounding to the precision of 3 declared in the attribute.
            _CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for CreatedOn, which starts as Nothing after the parameterless constructor.
    ''' </summary>
    Private _CreatedOn As Nullable(Of DateTime)

''' <summary>
''' Provides access to LastModifiedBy.
''' </summary>
       	<AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.Int32, _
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
    DataType:=GetType(System.Int32), _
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
        Set(ByVal value As Nullable(Of Integer))
            ' Changing any other property does not update LastModifiedBy or LastModifiedOn.
            ' Callers record a modification explicitly.
            _LastModifiedBy = value
        End Set
    End Property
    Private _LastModifiedBy As Nullable(Of Integer)

''' <summary>
''' Provides access to LastModifiedOn.
''' </summary>
       	<AdDbColumnInfoAttribute( _
    DbType:=System.Data.DbType.DateTime, _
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
    DataType:=GetType(System.DateTime), _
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
        Set(ByVal value As Nullable(Of DateTime))
            ' Stores the value unchanged. There is no comparison with CreatedOn, so a modification
            ' time earlier than the creation time is accepted.
            _LastModifiedOn = value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for LastModifiedOn, the last of the nine fields that the full constructor
    ''' assigns.
    ''' </summary>
    Private _LastModifiedOn As Nullable(Of DateTime)

#End Region


End Class

#End Region

End Namespace
