' Holds the values of one database record whose columns include a key, a client id, document type
' and category ids, a reference number, an issuing authority, a binary signature, audit stamps,
' issue and expiry dates, an active flag and passby. Each value lives in a private nullable field
' and is exposed through an Overridable property that returns and stores it unchanged. Each
' property carries an AdDbColumnInfo attribute that records the column's name, database type,
' size, nullability and key flags. The class has no logic of its own beyond this. Instances are
' built empty and filled through the properties, or built in one call through the full
' constructor.
Imports System
Imports Pelravia.Configuration.PropertyConfiguration
Imports System.Xml.Serialization

Namespace Model

    ''' <summary>
    ''' Inherits AdEntity, so any shared entity behavior comes from that base. Reading a property
    ''' back always returns exactly what was last assigned, because no getter or setter here
    ''' transforms, validates or defaults a value.
    ''' </summary>
    Public Class g_ClientDocMap
        Inherits AdEntity

#Region "Class Data Members"

        ''' <summary>
        ''' Nullable, so an instance that has not been given a key yet holds Nothing rather than 0,
        ''' and callers can test HasValue to tell the two apart.
        ''' </summary>
        Private _ClientDocMapId As Integer?
        Private _GlobalClientId As Integer?
        ''' <summary>
        ''' Holds a reference to a byte array, not a copy of its bytes, so whoever assigned the
        ''' array still shares it with this instance.
        ''' </summary>
        Private _Signature As Byte()
        Private _DocumentTypeId As Integer?
        Private _DocTypeCategoryId As Integer?
        ''' <summary>
        ''' For this String and the one below, VB's = operator treats Nothing and an empty string as
        ''' equal. Code that must tell an unset value from an empty one has to use Is Nothing.
        ''' </summary>
        Private _DocRefNo As String
        Private _IssuingAutority As String
        Private _CreatedBy As Integer?
        Private _CreatedOn As Date?
        Private _LastModifiedBy As Integer?
        Private _LastModifiedOn As Date?
        ''' <summary>
        ''' The expiry and issue dates are stored independently. Nothing in this class checks that
        ''' one comes before the other, or that either is set.
        ''' </summary>
        Private _ExpiryDate As Date?
        Private _IssueDate As Date?
        ''' <summary>
        ''' A three-state flag: True, False, or Nothing when no value was read or assigned.
        ''' </summary>
        Private _isActive As Boolean?
        Private _passby As Integer?
#End Region

#Region "Class Property Declarations"
        ''' <summary>
        ''' The metadata marks this column as an identity, auto-increment, read-only, non-null
        ''' primary key. The property below enforces none of those flags, so in memory it can still
        ''' be set to Nothing or to any integer.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, _
                       ColumnName:="ClientDocMapId", _
                       ColumnDescription:=Nothing, _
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
                       CoreDbType:="int", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
        Public Overridable Property ClientDocMapId() As System.Nullable(Of Integer)
            Get
                Return Me._ClientDocMapId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' Accepts any value, including Nothing and negative numbers. Any rule implied by
                ' the attribute above has to be applied by whatever reads that attribute.
                Me._ClientDocMapId = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable int column. The metadata records IsForeignKey as False with no FK table or
        ''' column, so no link to another table is described here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, _
                       ColumnName:="GlobalClientId", _
                       ColumnDescription:=Nothing, _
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
                       CoreDbType:="int", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
        Public Overridable Property GlobalClientId() As System.Nullable(Of Integer)
            Get
                Return Me._GlobalClientId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._GlobalClientId = value
            End Set
        End Property

        ''' <summary>
        ''' ColumnSize 2147483647 is Int32.MaxValue. Together with the image core type and SqlBinary
        ''' provider type, it describes a large binary column rather than a fixed-length one.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Binary, _
                       ColumnName:="Signature", _
                       ColumnDescription:=Nothing, _
                       ColumnOrdinal:=0, _
                       ColumnSize:=2147483647, _
                       IsUnique:=False, _
                       IsKey:=False, _
                       AllowDbNull:=True, _
                       IsIdentity:=False, _
                       IsAutoIncrement:=False, _
                       DataTypeName:=Nothing, _
                       DataType:=GetType(Byte()), _
                       IsPrimaryKey:=False, _
                       HasDefaultValue:=False, _
                       DefaultValue:=Nothing, _
                       IsReadOnly:=False, _
                       IsForeignKey:=False, _
                       FkColumnName:=Nothing, _
                       FkTableName:=Nothing, _
                       NumericPrecision:=255, _
                       NumericScale:=255, _
                       CoreDbType:="image", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBinary))> _
        Public Overridable Property Signature() As Byte()
            Get
                ' Returns the stored array reference itself. Changing an element of the returned
                ' array, for example result(0) = 1, changes the value this instance will later
                ' report and hand on.
                Return Me._Signature
            End Get
            Set(ByVal value As Byte())
                ' Stores the caller's reference, so later edits the caller makes to that array are
                ' visible through this property. Assigning Nothing clears the signature.
                Me._Signature = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable int column. It is independent of DocTypeCategoryId below, and no check ties one
        ''' to the other.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, _
                       ColumnName:="DocumentTypeId", _
                       ColumnDescription:=Nothing, _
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
                       CoreDbType:="int", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
        Public Overridable Property DocumentTypeId() As System.Nullable(Of Integer)
            Get
                Return Me._DocumentTypeId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._DocumentTypeId = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable int column. A category id can be set without a document type id and the
        ''' reverse, since each setter stores its value alone.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, _
                       ColumnName:="DocTypeCategoryId", _
                       ColumnDescription:=Nothing, _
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
                       CoreDbType:="int", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
        Public Overridable Property DocTypeCategoryId() As System.Nullable(Of Integer)
            Get
                Return Me._DocTypeCategoryId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._DocTypeCategoryId = value
            End Set
        End Property

        ''' <summary>
        ''' Described as nvarchar with size 128. The setter does not check length, so a
        ''' 150-character string is kept in full on the instance; the size only describes the
        ''' column.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, _
                       ColumnName:="DocRefNo", _
                       ColumnDescription:=Nothing, _
                       ColumnOrdinal:=0, _
                       ColumnSize:=128, _
                       IsUnique:=False, _
                       IsKey:=False, _
                       AllowDbNull:=True, _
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
                       CoreDbType:="nvarchar", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
        Public Overridable Property DocRefNo() As String
            Get
                Return Me._DocRefNo
            End Get
            Set(ByVal value As String)
                Me._DocRefNo = value
            End Set
        End Property

        ''' <summary>
        ''' Described as varchar, the non-Unicode SQL Server string type, with size 100, while
        ''' DocRefNo above is nvarchar. Both still map to SqlString and a .NET String, and the
        ''' setter stores any length.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, _
                       ColumnName:="IssuingAutority", _
                       ColumnDescription:=Nothing, _
                       ColumnOrdinal:=0, _
                       ColumnSize:=100, _
                       IsUnique:=False, _
                       IsKey:=False, _
                       AllowDbNull:=True, _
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
                       CoreDbType:="varchar", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
        Public Overridable Property IssuingAutority() As String
            Get
                Return Me._IssuingAutority
            End Get
            Set(ByVal value As String)
                Me._IssuingAutority = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy and CreatedOn are plain nullable values. This class never fills them
        ''' automatically, so they stay Nothing unless a caller or the full constructor supplies
        ''' them.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, _
                       ColumnName:="CreatedBy", _
                       ColumnDescription:=Nothing, _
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
                       CoreDbType:="int", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Described as a SQL datetime with SqlDateTime as its provider type. SqlDateTime covers a
        ''' narrower range than .NET Date, so Date.MinValue can be held in memory here but cannot be
        ''' converted to SqlDateTime.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, _
                       ColumnName:="CreatedOn", _
                       ColumnDescription:=Nothing, _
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
                       CoreDbType:="datetime", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
        Public Overridable Property CreatedOn() As System.Nullable(Of Date)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me._CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable int column paired with LastModifiedOn. Neither is updated when other properties
        ''' change.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, _
                       ColumnName:="LastModifiedBy", _
                       ColumnDescription:=Nothing, _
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
                       CoreDbType:="int", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Setting any other property leaves this value untouched. It changes only when assigned
        ''' directly or through the full constructor.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, _
                       ColumnName:="LastModifiedOn", _
                       ColumnDescription:=Nothing, _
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
                       CoreDbType:="datetime", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me._LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Lifted comparisons on a Nothing value yield Nothing. With ExpiryDate unset, ExpiryDate
        ''' &lt; Date.Today is Nothing, and an If on it takes the Else branch, just as if the date
        ''' were not past.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, _
                       ColumnName:="ExpiryDate", _
                       ColumnDescription:=Nothing, _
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
                       CoreDbType:="datetime", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
        Public Overridable Property ExpiryDate() As System.Nullable(Of Date)
            Get
                Return Me._ExpiryDate
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me._ExpiryDate = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable datetime column with the same SqlDateTime range as the other date columns. It
        ''' is independent of ExpiryDate, so an issue date later than the expiry date is stored
        ''' without complaint.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, _
                       ColumnName:="IssueDate", _
                       ColumnDescription:=Nothing, _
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
                       CoreDbType:="datetime", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
        Public Overridable Property IssueDate() As System.Nullable(Of Date)
            Get
                Return Me._IssueDate
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me._IssueDate = value
            End Set
        End Property

        ''' <summary>
        ''' Described as a bit column. In VB, If isActive Then takes the Else branch when the value
        ''' is Nothing, and so does If Not isActive Then, because Not Nothing is still Nothing. Use
        ''' GetValueOrDefault() when Nothing must count as False.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Boolean, _
                       ColumnName:="isActive", _
                       ColumnDescription:=Nothing, _
                       ColumnOrdinal:=0, _
                       ColumnSize:=1, _
                       IsUnique:=False, _
                       IsKey:=False, _
                       AllowDbNull:=True, _
                       IsIdentity:=False, _
                       IsAutoIncrement:=False, _
                       DataTypeName:=Nothing, _
                       DataType:=GetType(System.Boolean), _
                       IsPrimaryKey:=False, _
                       HasDefaultValue:=False, _
                       DefaultValue:=Nothing, _
                       IsReadOnly:=False, _
                       IsForeignKey:=False, _
                       FkColumnName:=Nothing, _
                       FkTableName:=Nothing, _
                       NumericPrecision:=255, _
                       NumericScale:=255, _
                       CoreDbType:="bit", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean))> _
        Public Overridable Property isActive() As System.Nullable(Of Boolean)
            Get
                ' Returns the stored three-state value unchanged. No default of True or False is
                ' substituted here.
                Return Me._isActive
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                Me._isActive = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable int column, described with the same metadata values as the other non-key int
        ''' columns.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, _
                       ColumnName:="passby", _
                       ColumnDescription:=Nothing, _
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
                       CoreDbType:="int", _
                       ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
        Public Overridable Property passby() As System.Nullable(Of Integer)
            Get
                Return Me._passby
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' Stores the value as given. Like every setter here, it raises no change
                ' notification and touches no other field.
                Me._passby = value
            End Set
        End Property
#End Region

#Region "Constructors"
        ''' <summary>
        ''' Initializes a new instance of the g_ClientDocMap class.
        ''' </summary>
        Public Sub New()
            ' Runs the AdEntity constructor and leaves every field at Nothing. Being public and
            ' parameterless, it is the form that reflection-based creators such as XmlSerializer
            ' need before they assign the public read/write properties.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Initializes a new instance of the g_ClientDocMap class.
        ''' </summary>
        Public Sub New(ByVal clientdocmapid As System.Nullable(Of Integer), ByVal globalclientid As System.Nullable(Of Integer), ByVal signature() As Byte, ByVal documenttypeid As System.Nullable(Of Integer), ByVal doctypecategoryid As System.Nullable(Of Integer), ByVal docrefno As String, ByVal issuingautority As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date), ByVal expirydate As System.Nullable(Of Date), ByVal issuedate As System.Nullable(Of Date), ByVal isactive As System.Nullable(Of Boolean), ByVal passby As System.Nullable(Of Integer))
            ' VB is case-insensitive, so each parameter name hides the property of the same name
            ' inside this constructor, and each right-hand side reads the argument. The fields are
            ' written directly, so an overriding setter in a subclass does not run during
            ' construction. The base class's parameterless constructor is called implicitly.
            Me._ClientDocMapId = clientdocmapid
            Me._GlobalClientId = globalclientid
            ' Stores the passed array reference, not a copy, so the caller and this instance share
            ' the same bytes.
            Me._Signature = signature
            Me._DocumentTypeId = documenttypeid
            Me._DocTypeCategoryId = doctypecategoryid
            ' Strings are stored as passed, with no trimming or length check against the 128 and
            ' 100 sizes in the metadata.
            Me._DocRefNo = docrefno
            Me._IssuingAutority = issuingautority
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
            Me._ExpiryDate = expirydate
            Me._IssueDate = issuedate
            Me._isActive = isactive
            ' The arguments are positional and many share the type Integer?. Swapping createdby
            ' and lastmodifiedby, or expirydate and issuedate, still compiles and silently stores
            ' each value in the other field, so callers must follow this exact order.
            Me._passby = passby
        End Sub
#End Region

    End Class
End Namespace
