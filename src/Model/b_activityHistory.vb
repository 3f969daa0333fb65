' Holds one row of an activity history table as a plain in-memory object, with one private field
' and one matching property per column. Each property carries an AdDbColumnInfoAttribute recording
' the column name, database type, size, nullability and key flags, so the column description sits
' beside the value it describes. Values arrive either through the nine-argument constructor or
' through the property setters afterwards. Neither path validates, converts or trims anything, so
' every check implied by the attributes is left to whatever reads them. Nullable value types let a
' missing database value be held as Nothing instead of a default such as 0.
Imports AdDataAccessComponent

Namespace Model

#Region "b_activityHistory"

    ''' <summary>
    ''' Every property is declared Overridable, so a derived class can replace any getter or setter;
    ''' the attributes stay on the base declarations shown here.
    ''' </summary>
    Public Class b_activityHistory

#Region "constructors"

        ''' <summary>
        ''' Leaves every field at Nothing, including the key, so an object built this way reports no
        ''' id until one is assigned through activityHistoryId.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments are positional and several share a type (tag1 and tag2 are both String;
        ''' activityby, createdby and lastmodifiedby are all Integer?), so swapping two of them
        ''' still compiles and silently stores values in the wrong columns. Keep call sites in this
        ''' exact order when adding or moving a column.
        ''' </summary>
        Public Sub New(ByVal activityhistoryid As Nullable(Of Integer), ByVal activityname As String, ByVal activityby As Nullable(Of Integer), ByVal tag1 As String, ByVal tag2 As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            ' The key is copied as given even though its attribute marks it identity and
            ' read-only; passing Nothing here gives an object with no id.
            Me._activityHistoryId = activityhistoryid
            Me._activityName = activityname
            Me._activityBy = activityby
            Me._tag1 = tag1
            Me._tag2 = tag2
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region


        ''' <summary>
        ''' Backing store for the identity key; it stays Nothing until set by the constructor or the
        ''' setter.
        ''' </summary>
        Private _activityHistoryId As Nullable(Of Integer)
        ''' <summary>
        ''' Flags this column as the primary key, identity, auto-increment, read-only and not
        ''' nullable (AllowDbNull False), while the property type is still Integer? so an object
        ''' that has no key yet can exist. ProviderSpecificDataType ties it to SqlInt32.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                        ColumnDescription:="", _
                        ColumnName:="activityHistoryId", _
                        ColumnSize:=4, _
                        ColumnOrdinal:=0, _
                        IsKey:=False, _
                        AllowDbNull:=False, _
                        IsUnique:=False, _
                        IsIdentity:=True, _
                        IsAutoIncrement:=True, _
                        IsPrimaryKey:=True, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(Integer), _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        NumericPrecision:=10, _
                        NumericScale:=255, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
                        CoreDbType:="int", _
                        IsReadOnly:=True, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing)> _
        Public Overridable Property activityHistoryId() As Nullable(Of Integer)
            Get
                ' Returns the stored value unchanged; callers must test HasValue before reading
                ' Value, or an unset key throws InvalidOperationException.
                Return Me._activityHistoryId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                ' Accepts any value, Nothing included; the IsReadOnly flag in the attribute is
                ' metadata only and is not enforced by this setter.
                Me._activityHistoryId = Value
            End Set
        End Property


        ''' <summary>
        ''' Backing store for the activity name; Nothing and empty strings are both kept as given.
        ''' </summary>
        Private _activityName As String
        ''' <summary>
        ''' Declares a nullable varchar column of size 100 mapped to SqlString; a string longer than
        ''' 100 characters is still stored in full on this object, since nothing here compares Value
        ''' against ColumnSize.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                        ColumnDescription:="", _
                        ColumnName:="activityName", _
                        ColumnSize:=100, _
                        ColumnOrdinal:=0, _
                        IsKey:=False, _
                        AllowDbNull:=True, _
                        IsUnique:=False, _
                        IsIdentity:=False, _
                        IsAutoIncrement:=False, _
                        IsPrimaryKey:=False, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(String), _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        NumericPrecision:=255, _
                        NumericScale:=255, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
                        CoreDbType:="varchar", _
                        IsReadOnly:=False, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing)> _
        Public Overridable Property activityName() As String
            Get
                Return Me._activityName
            End Get
            Set(ByVal Value As String)
                ' No trimming or length check happens here, so what is set is exactly what the
                ' getter returns.
                Me._activityName = Value
            End Set
        End Property


        ''' <summary>
        ''' Holds the activityBy integer as Integer?, so Nothing and 0 stay distinct values.
        ''' </summary>
        Private _activityBy As Nullable(Of Integer)
        ''' <summary>
        ''' Nullable int column with IsForeignKey False and no FkTableName, so the attribute records
        ''' no link from this value to another table.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                        ColumnDescription:="", _
                        ColumnName:="activityBy", _
                        ColumnSize:=4, _
                        ColumnOrdinal:=0, _
                        IsKey:=False, _
                        AllowDbNull:=True, _
                        IsUnique:=False, _
                        IsIdentity:=False, _
                        IsAutoIncrement:=False, _
                        IsPrimaryKey:=False, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(Integer), _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        NumericPrecision:=10, _
                        NumericScale:=255, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
                        CoreDbType:="int", _
                        IsReadOnly:=False, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing)> _
        Public Overridable Property activityBy() As Nullable(Of Integer)
            Get
                Return Me._activityBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                ' Stores the value without range or existence checks.
                Me._activityBy = Value
            End Set
        End Property


        ''' <summary>
        ''' Backing store for the first free-form tag; shares type and size with tag2, which is why
        ''' the constructor order matters for them.
        ''' </summary>
        Private _tag1 As String
        ''' <summary>
        ''' Same shape as activityName: nullable varchar, size 100, SqlString, with no length
        ''' enforcement in the setter.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                        ColumnDescription:="", _
                        ColumnName:="tag1", _
                        ColumnSize:=100, _
                        ColumnOrdinal:=0, _
                        IsKey:=False, _
                        AllowDbNull:=True, _
                        IsUnique:=False, _
                        IsIdentity:=False, _
                        IsAutoIncrement:=False, _
                        IsPrimaryKey:=False, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(String), _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        NumericPrecision:=255, _
                        NumericScale:=255, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
                        CoreDbType:="varchar", _
                        IsReadOnly:=False, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing)> _
        Public Overridable Property tag1() As String
            Get
                Return Me._tag1
            End Get
            Set(ByVal Value As String)
                Me._tag1 = Value
            End Set
        End Property


        ''' <summary>
        ''' Backing store for the second tag; independent of tag1, so either may be set without the
        ''' other.
        ''' </summary>
        Private _tag2 As String
        ''' <summary>
        ''' Identical metadata to tag1 apart from ColumnName, which is the only field telling the
        ''' two columns apart.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, _
                        ColumnDescription:="", _
                        ColumnName:="tag2", _
                        ColumnSize:=100, _
                        ColumnOrdinal:=0, _
                        IsKey:=False, _
                        AllowDbNull:=True, _
                        IsUnique:=False, _
                        IsIdentity:=False, _
                        IsAutoIncrement:=False, _
                        IsPrimaryKey:=False, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(String), _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        NumericPrecision:=255, _
                        NumericScale:=255, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), _
                        CoreDbType:="varchar", _
                        IsReadOnly:=False, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing)> _
        Public Overridable Property tag2() As String
            Get
                Return Me._tag2
            End Get
            Set(ByVal Value As String)
                Me._tag2 = Value
            End Set
        End Property


        ''' <summary>
        ''' Audit value for who created the row; held as Integer? so a row without it reads as
        ''' Nothing rather than 0.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)
        ''' <summary>
        ''' Nullable int column with no foreign-key data recorded, matching activityBy and
        ''' LastModifiedBy in every flag except its name.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                        ColumnDescription:="", _
                        ColumnName:="CreatedBy", _
                        ColumnSize:=4, _
                        ColumnOrdinal:=0, _
                        IsKey:=False, _
                        AllowDbNull:=True, _
                        IsUnique:=False, _
                        IsIdentity:=False, _
                        IsAutoIncrement:=False, _
                        IsPrimaryKey:=False, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(Integer), _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        NumericPrecision:=10, _
                        NumericScale:=255, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
                        CoreDbType:="int", _
                        IsReadOnly:=False, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing)> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                ' The setter does not fill this in automatically; whoever builds the object must
                ' set it if it is wanted.
                Me._CreatedBy = Value
            End Set
        End Property


        ''' <summary>
        ''' Creation time held as DateTime?; no value is defaulted to the current time anywhere in
        ''' this class.
        ''' </summary>
        Private _CreatedOn As Nullable(Of DateTime)
        ''' <summary>
        ''' Maps to SqlDateTime, whose range is narrower than that of .NET DateTime; the setter does
        ''' not check that range, so a value such as DateTime.MinValue is accepted here unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, _
                        ColumnDescription:="", _
                        ColumnName:="CreatedOn", _
                        ColumnSize:=8, _
                        ColumnOrdinal:=0, _
                        IsKey:=False, _
                        AllowDbNull:=True, _
                        IsUnique:=False, _
                        IsIdentity:=False, _
                        IsAutoIncrement:=False, _
                        IsPrimaryKey:=False, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(DateTime), _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        NumericPrecision:=23, _
                        NumericScale:=3, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
                        CoreDbType:="datetime", _
                        IsReadOnly:=False, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing)> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                ' Stores the value as given, including its Kind, with no conversion between local
                ' and UTC time.
                Me._CreatedOn = Value
            End Set
        End Property


        ''' <summary>
        ''' Audit value for who last changed the row; independent of CreatedBy, so the two may
        ''' differ or either may be Nothing.
        ''' </summary>
        Private _LastModifiedBy As Nullable(Of Integer)
        ''' <summary>
        ''' Same int metadata as CreatedBy apart from ColumnName.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, _
                        ColumnDescription:="", _
                        ColumnName:="LastModifiedBy", _
                        ColumnSize:=4, _
                        ColumnOrdinal:=0, _
                        IsKey:=False, _
                        AllowDbNull:=True, _
                        IsUnique:=False, _
                        IsIdentity:=False, _
                        IsAutoIncrement:=False, _
                        IsPrimaryKey:=False, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(Integer), _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        NumericPrecision:=10, _
                        NumericScale:=255, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
                        CoreDbType:="int", _
                        IsReadOnly:=False, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing)> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                ' Nothing here updates this field when other properties change; it only changes
                ' when this setter or the constructor assigns it.
                Me._LastModifiedBy = Value
            End Set
        End Property


        ''' <summary>
        ''' Last change time as DateTime?; like CreatedOn, it is never stamped automatically by this
        ''' class.
        ''' </summary>
        Private _LastModifiedOn As Nullable(Of DateTime)
        ''' <summary>
        ''' Same datetime metadata as CreatedOn, including the SqlDateTime mapping and its narrower
        ''' range.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, _
                        ColumnDescription:="", _
                        ColumnName:="LastModifiedOn", _
                        ColumnSize:=8, _
                        ColumnOrdinal:=0, _
                        IsKey:=False, _
                        AllowDbNull:=True, _
                        IsUnique:=False, _
                        IsIdentity:=False, _
                        IsAutoIncrement:=False, _
                        IsPrimaryKey:=False, _
                        DataTypeName:=Nothing, _
                        DataType:=GetType(DateTime), _
                        HasDefaultValue:=False, _
                        DefaultValue:=Nothing, _
                        NumericPrecision:=23, _
                        NumericScale:=3, _
                        ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
                        CoreDbType:="datetime", _
                        IsReadOnly:=False, _
                        IsForeignKey:=False, _
                        FkColumnName:=Nothing, _
                        FkTableName:=Nothing)> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                ' Accepts any DateTime?, including values earlier than CreatedOn, because no
                ' ordering between the two timestamps is checked.
                Me._LastModifiedOn = Value
            End Set
        End Property

    End Class

#End Region


End Namespace
