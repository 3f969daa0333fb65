' The class holds one row of passbook print layout settings: which print item goes in which
' format, where that item sits (row, column, width) and whether it shows, plus an optional caption
' with its own position and visibility, and four audit values. Data enters through the
' sixteen-argument constructor or the property setters and leaves through the getters; no member
' computes, checks or changes a value on the way. Each property carries an AdDbColumnInfoAttribute
' describing its matching database column. That attribute only has an effect where something reads
' it through reflection, so it does not constrain the property at run time.
Namespace Model
''' <summary>
''' Every value type member is Nullable, even where the column metadata says AllowDbNull:=False. An
''' instance can therefore hold Nothing in a column the database will not accept, and nothing in
''' this class prevents that.
''' </summary>
Public Class b_PassBookPrintSettings


#Region "Constructors"
    ''' <summary>
    ''' Leaves all sixteen backing fields at their defaults. Every Nullable property reports
    ''' HasValue = False and Caption is Nothing until a setter runs.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and follow the backing-field order. Most share the type Nullable(Of
    ''' Integer), so swapping rowno and columnno, or width and captionwidth, still compiles and
    ''' silently stores the values in the wrong places. For example, New(Nothing, 3, 7, 2, 40, 5,
    ''' True, "Name", 20, 2, 1, True, Nothing, Nothing, Nothing, Nothing) describes an unsaved
    ''' setting: print item 7 in format 3 at row 2, column 5, width 40, with its caption at row 2,
    ''' column 1, width 20.
    ''' </summary>
    Public Sub New(ByVal passbookprintsettingid As System.Nullable(Of Integer), ByVal passbookformatid As System.Nullable(Of Integer), ByVal passbookprintitemid As System.Nullable(Of Integer), ByVal rowno As System.Nullable(Of Integer), ByVal width As System.Nullable(Of Integer), ByVal columnno As System.Nullable(Of Integer), ByVal isvisible As System.Nullable(Of Boolean), ByVal caption As String, ByVal captionwidth As System.Nullable(Of Integer), ByVal captionrowno As System.Nullable(Of Integer), ByVal captioncolumnno As System.Nullable(Of Integer), ByVal captionisvisible As System.Nullable(Of Boolean), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        ' The values are assigned straight into the fields without passing through the Overridable
        ' setters. A subclass that overrides a setter is therefore not called during this
        ' constructor.
        Me._PassBookPrintSettingId = passbookprintsettingid
        Me._PassBookFormatId = passbookformatid
        Me._PassBookPrintItemId = passbookprintitemid
        Me._RowNo = rowno
        Me._Width = width
        Me._ColumnNo = columnno
        Me._IsVisible = isvisible
        ' The string reference is stored as given. Nothing and an empty string stay distinct here,
        ' and no length check against the 50-character column is made.
        Me._Caption = caption
        Me._CaptionWidth = captionwidth
        Me._CaptionRowNo = captionrowno
        Me._CaptionColumnNo = captioncolumnno
        Me._CaptionIsVisible = captionisvisible
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub
#End Region

#Region "Public Properties"

    ''' <summary>
    ''' The metadata marks this column as the primary key, an identity and auto-increment column,
    ''' and read-only. Its value is meant to come from the database, so an instance that has not
    ''' been stored yet would normally hold Nothing here, which the Nullable type allows.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=System.Data.DbType.Int32, _
      ColumnDescription:="", _
      ColumnName:="PassBookPrintSettingId", _
      ColumnOrdinal:=0, _
      ColumnSize:=4, _
      IsUnique:=False, _
      IsKey:=False, _
      AllowDbNull:=False, _
      IsIdentity:=True, _
      IsAutoIncrement:=True, _
      DataTypeName:=Nothing, _
      DataType:=GetType(Int32), _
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
      CoreDbType:="int")> _
    Public Overridable Property PassBookPrintSettingId() As System.Nullable(Of Integer)
        Get
            ' Returns Nothing when no identifier has been assigned. Callers that need a number
            ' must test HasValue first, or use GetValueOrDefault, which yields 0.
            Return Me._PassBookPrintSettingId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._PassBookPrintSettingId = Value
        End Set
    End Property


    ''' <summary>
    ''' Described as a foreign key pointing at PassBookFormatId in b_PassBookFormats, with nulls not
    ''' allowed. The property still accepts Nothing, so any check that a format is set has to happen
    ''' outside this class.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=System.Data.DbType.Int32, _
      ColumnDescription:="", _
      ColumnName:="PassBookFormatId", _
      ColumnOrdinal:=0, _
      ColumnSize:=4, _
      IsUnique:=False, _
      IsKey:=False, _
      AllowDbNull:=False, _
      IsIdentity:=False, _
      IsAutoIncrement:=False, _
      DataTypeName:=Nothing, _
      DataType:=GetType(Int32), _
      IsPrimaryKey:=False, _
      HasDefaultValue:=False, _
      DefaultValue:=Nothing, _
      IsReadOnly:=False, _
      IsForeignKey:=True, _
      FkColumnName:="PassBookFormatId", _
      FkTableName:="b_PassBookFormats", _
      NumericPrecision:=10, _
      NumericScale:=255, _
      ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
      CoreDbType:="int")> _
    Public Overridable Property PassBookFormatId() As System.Nullable(Of Integer)
        Get
            Return Me._PassBookFormatId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._PassBookFormatId = Value
        End Set
    End Property


    ''' <summary>
    ''' Described as a foreign key to PassBookPrintItemId in b_PassBookPrintItems. Together with
    ''' PassBookFormatId, it ties one print item to one format.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=System.Data.DbType.Int32, _
      ColumnDescription:="", _
      ColumnName:="PassBookPrintItemId", _
      ColumnOrdinal:=0, _
      ColumnSize:=4, _
      IsUnique:=False, _
      IsKey:=False, _
      AllowDbNull:=False, _
      IsIdentity:=False, _
      IsAutoIncrement:=False, _
      DataTypeName:=Nothing, _
      DataType:=GetType(Int32), _
      IsPrimaryKey:=False, _
      HasDefaultValue:=False, _
      DefaultValue:=Nothing, _
      IsReadOnly:=False, _
      IsForeignKey:=True, _
      FkColumnName:="PassBookPrintItemId", _
      FkTableName:="b_PassBookPrintItems", _
      NumericPrecision:=10, _
      NumericScale:=255, _
      ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
      CoreDbType:="int")> _
    Public Overridable Property PassBookPrintItemId() As System.Nullable(Of Integer)
        Get
            Return Me._PassBookPrintItemId
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._PassBookPrintItemId = Value
        End Set
    End Property


    ''' <summary>
    ''' A 32-bit int column with no default. The setter accepts any Integer, including zero or
    ''' negative numbers, because no range is enforced here.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=System.Data.DbType.Int32, _
      ColumnDescription:="", _
      ColumnName:="RowNo", _
      ColumnOrdinal:=0, _
      ColumnSize:=4, _
      IsUnique:=False, _
      IsKey:=False, _
      AllowDbNull:=False, _
      IsIdentity:=False, _
      IsAutoIncrement:=False, _
      DataTypeName:=Nothing, _
      DataType:=GetType(Int32), _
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
      CoreDbType:="int")> _
    Public Overridable Property RowNo() As System.Nullable(Of Integer)
        Get
            Return Me._RowNo
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._RowNo = Value
        End Set
    End Property


    ''' <summary>
    ''' Stored as a plain int with nulls not allowed in the column. The unit is not stated anywhere
    ''' in this class, and the setter passes any value through unchanged.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=System.Data.DbType.Int32, _
      ColumnDescription:="", _
      ColumnName:="Width", _
      ColumnOrdinal:=0, _
      ColumnSize:=4, _
      IsUnique:=False, _
      IsKey:=False, _
      AllowDbNull:=False, _
      IsIdentity:=False, _
      IsAutoIncrement:=False, _
      DataTypeName:=Nothing, _
      DataType:=GetType(Int32), _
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
      CoreDbType:="int")> _
    Public Overridable Property Width() As System.Nullable(Of Integer)
        Get
            Return Me._Width
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._Width = Value
        End Set
    End Property


    ''' <summary>
    ''' Column position of the print item, paired with RowNo. Like RowNo, it is described as
    ''' non-nullable in the database but is typed Nullable here.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=System.Data.DbType.Int32, _
      ColumnDescription:="", _
      ColumnName:="ColumnNo", _
      ColumnOrdinal:=0, _
      ColumnSize:=4, _
      IsUnique:=False, _
      IsKey:=False, _
      AllowDbNull:=False, _
      IsIdentity:=False, _
      IsAutoIncrement:=False, _
      DataTypeName:=Nothing, _
      DataType:=GetType(Int32), _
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
      CoreDbType:="int")> _
    Public Overridable Property ColumnNo() As System.Nullable(Of Integer)
        Get
            Return Me._ColumnNo
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._ColumnNo = Value
        End Set
    End Property


    ''' <summary>
    ''' Maps a bit column to Nullable(Of Boolean), so the property has three states: True, False and
    ''' Nothing. In a Visual Basic If statement, Nothing behaves like False. To tell an unset value
    ''' from an explicit False, check HasValue.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=System.Data.DbType.Boolean, _
      ColumnDescription:="", _
      ColumnName:="IsVisible", _
      ColumnOrdinal:=0, _
      ColumnSize:=1, _
      IsUnique:=False, _
      IsKey:=False, _
      AllowDbNull:=False, _
      IsIdentity:=False, _
      IsAutoIncrement:=False, _
      DataTypeName:=Nothing, _
      DataType:=GetType(Boolean), _
      IsPrimaryKey:=False, _
      HasDefaultValue:=False, _
      DefaultValue:=Nothing, _
      IsReadOnly:=False, _
      IsForeignKey:=False, _
      FkColumnName:=Nothing, _
      FkTableName:=Nothing, _
      NumericPrecision:=255, _
      NumericScale:=255, _
      ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), _
      CoreDbType:="bit")> _
    Public Overridable Property IsVisible() As System.Nullable(Of Boolean)
        Get
            ' Returns the stored three-state value as is. No default of True or False is
            ' substituted when the field was never set.
            Return Me._IsVisible
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
            Me._IsVisible = Value
        End Set
    End Property


    ''' <summary>
    ''' Described as a varchar column of size 50 that allows nulls. The property neither trims nor
    ''' truncates, so a 60-character caption is kept whole in the object and only the database layer
    ''' would reject or cut it.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=System.Data.DbType.String, _
      ColumnDescription:="", _
      ColumnName:="Caption", _
      ColumnOrdinal:=0, _
      ColumnSize:=50, _
      IsUnique:=False, _
      IsKey:=False, _
      AllowDbNull:=True, _
      IsIdentity:=False, _
      IsAutoIncrement:=False, _
      DataTypeName:=Nothing, _
      DataType:=GetType(String), _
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
      CoreDbType:="varchar")> _
    Public Overridable Property Caption() As String
        Get
            Return Me._Caption
        End Get
        Set(ByVal Value As String)
            ' Accepts Nothing as well as any string. Nothing matches the column's
            ' AllowDbNull:=True.
            Me._Caption = Value
        End Set
    End Property


    ''' <summary>
    ''' Unlike Width, the caption's width column allows nulls. An item can therefore have no caption
    ''' layout at all, with only Caption set or nothing set.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=System.Data.DbType.Int32, _
      ColumnDescription:="", _
      ColumnName:="CaptionWidth", _
      ColumnOrdinal:=0, _
      ColumnSize:=4, _
      IsUnique:=False, _
      IsKey:=False, _
      AllowDbNull:=True, _
      IsIdentity:=False, _
      IsAutoIncrement:=False, _
      DataTypeName:=Nothing, _
      DataType:=GetType(Int32), _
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
      CoreDbType:="int")> _
    Public Overridable Property CaptionWidth() As System.Nullable(Of Integer)
        Get
            Return Me._CaptionWidth
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._CaptionWidth = Value
        End Set
    End Property


    ''' <summary>
    ''' Caption row position. It is nullable in the column metadata as well as in the property, so
    ''' Nothing here agrees with the database description.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=System.Data.DbType.Int32, _
      ColumnDescription:="", _
      ColumnName:="CaptionRowNo", _
      ColumnOrdinal:=0, _
      ColumnSize:=4, _
      IsUnique:=False, _
      IsKey:=False, _
      AllowDbNull:=True, _
      IsIdentity:=False, _
      IsAutoIncrement:=False, _
      DataTypeName:=Nothing, _
      DataType:=GetType(Int32), _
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
      CoreDbType:="int")> _
    Public Overridable Property CaptionRowNo() As System.Nullable(Of Integer)
        Get
            Return Me._CaptionRowNo
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._CaptionRowNo = Value
        End Set
    End Property


    ''' <summary>
    ''' Caption column position, the counterpart of CaptionRowNo. Both caption coordinates are
    ''' independent of RowNo and ColumnNo, so a caption can sit on a different row from its item.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=System.Data.DbType.Int32, _
      ColumnDescription:="", _
      ColumnName:="CaptionColumnNo", _
      ColumnOrdinal:=0, _
      ColumnSize:=4, _
      IsUnique:=False, _
      IsKey:=False, _
      AllowDbNull:=True, _
      IsIdentity:=False, _
      IsAutoIncrement:=False, _
      DataTypeName:=Nothing, _
      DataType:=GetType(Int32), _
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
      CoreDbType:="int")> _
    Public Overridable Property CaptionColumnNo() As System.Nullable(Of Integer)
        Get
            Return Me._CaptionColumnNo
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._CaptionColumnNo = Value
        End Set
    End Property


    ''' <summary>
    ''' Like IsVisible, it has three states in .NET. Unlike IsVisible, its column allows null, so
    ''' Nothing is a legitimate stored state rather than only an unset one.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=System.Data.DbType.Boolean, _
      ColumnDescription:="", _
      ColumnName:="CaptionIsVisible", _
      ColumnOrdinal:=0, _
      ColumnSize:=1, _
      IsUnique:=False, _
      IsKey:=False, _
      AllowDbNull:=True, _
      IsIdentity:=False, _
      IsAutoIncrement:=False, _
      DataTypeName:=Nothing, _
      DataType:=GetType(Boolean), _
      IsPrimaryKey:=False, _
      HasDefaultValue:=False, _
      DefaultValue:=Nothing, _
      IsReadOnly:=False, _
      IsForeignKey:=False, _
      FkColumnName:=Nothing, _
      FkTableName:=Nothing, _
      NumericPrecision:=255, _
      NumericScale:=255, _
      ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), _
      CoreDbType:="bit")> _
    Public Overridable Property CaptionIsVisible() As System.Nullable(Of Boolean)
        Get
            Return Me._CaptionIsVisible
        End Get
        Set(ByVal Value As System.Nullable(Of Boolean))
            Me._CaptionIsVisible = Value
        End Set
    End Property


    ''' <summary>
    ''' An int audit column paired with CreatedOn. Nothing in this class fills it automatically; it
    ''' is set only through the constructor or the setter.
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
      DataType:=GetType(Int32), _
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
      CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._CreatedBy = Value
        End Set
    End Property


    ''' <summary>
    ''' Precision 23 and scale 3 describe an SQL datetime column. Its range starts in the year 1753,
    ''' so a DateTime.MinValue held here would fall outside what SqlDateTime can represent, even
    ''' though the property accepts it.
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
      CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            ' Returns the stored timestamp unchanged. The class applies no time-zone conversion
            ' and keeps no Kind adjustment.
            Return Me._CreatedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            Me._CreatedOn = Value
        End Set
    End Property


    ''' <summary>
    ''' The audit counterpart of CreatedBy for the latest change. It is updated only when a caller
    ''' assigns it; the other setters do not touch it.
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
      DataType:=GetType(Int32), _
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
      CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            Return Me._LastModifiedBy
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._LastModifiedBy = Value
        End Set
    End Property


    ''' <summary>
    ''' Same datetime description as CreatedOn. When both are set, nothing here requires
    ''' LastModifiedOn to be later than CreatedOn.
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
      CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            Return Me._LastModifiedOn
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            ' A plain assignment: no change tracking or modified flag is raised when this or any
            ' other setter runs.
            Me._LastModifiedOn = Value
        End Set
    End Property

#End Region

#Region "Private Fields"
    ''' <summary>
    ''' Backing fields for the properties above. They are written only by the second constructor and
    ''' the matching setters, and read only by the matching getters.
    ''' </summary>
    Private _PassBookPrintSettingId As System.Nullable(Of Integer)
    Private _PassBookFormatId As System.Nullable(Of Integer)
    Private _PassBookPrintItemId As System.Nullable(Of Integer)
    Private _RowNo As System.Nullable(Of Integer)
    Private _Width As System.Nullable(Of Integer)
    Private _ColumnNo As System.Nullable(Of Integer)
    Private _IsVisible As System.Nullable(Of Boolean)
    ''' <summary>
    ''' The only reference-typed field. Its unset value is Nothing rather than a Nullable without a
    ''' value.
    ''' </summary>
    Private _Caption As String
    Private _CaptionWidth As System.Nullable(Of Integer)
    Private _CaptionRowNo As System.Nullable(Of Integer)
    Private _CaptionColumnNo As System.Nullable(Of Integer)
    Private _CaptionIsVisible As System.Nullable(Of Boolean)
    Private _CreatedBy As System.Nullable(Of Integer)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
#End Region


End Class
End Namespace
