' Holds one appraisal parameter record in memory: an identity key, a description, a flag, and
' audit fields for who created and last changed it and when. Each value sits in a private backing
' field and is exposed through an Overridable property. Each property carries an AdDbColumnInfo
' attribute that records the matching column's name, database type, size, nullability and key
' flags. That metadata only matters to code that reads it by reflection. The class does no
' loading, saving or checking; it returns exactly what it was given. An instance can be filled in
' one call through the full constructor, or built empty and set one property at a time.
Namespace Model
Public Class t_AppraisalParameter

#Region "Private Members"

    ''' <summary>
    ''' Starts as Nothing, like an unsaved row with no key yet; the attribute records an identity,
    ''' auto-increment, read-only primary key, but nothing in this class stops a caller from setting
    ''' it.
    ''' </summary>
    Private _AppraisalParameterId As System.Nullable(Of Integer)

    ''' <summary>
    ''' Starts as Nothing; the 255 size recorded on the property is not checked here, so a longer
    ''' string is stored unchanged.
    ''' </summary>
    Private _Description As String

    ''' <summary>
    ''' Has three states: True, False, or Nothing when never assigned, even though the column
    ''' attribute records AllowDbNull as False.
    ''' </summary>
    Private _IsTextField As System.Nullable(Of Boolean)

    ''' <summary>
    ''' User id for the creator, left as Nothing until a caller supplies it; this class never fills
    ''' it in.
    ''' </summary>
    Private _CreatedBy As System.Nullable(Of Integer)

    ''' <summary>
    ''' The attribute lists HasDefaultValue True for this column, but that default is not applied
    ''' here, so a new instance reports Nothing.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)

    ''' <summary>
    ''' Paired with _LastModifiedOn; updating one does not touch the other, so callers must set
    ''' both.
    ''' </summary>
    Private _LastModifiedBy As System.Nullable(Of Integer)

    Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region

#Region "Constructors"

    ' <summary>
    ' Constructor for t_AppraisalParameter
    ' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Assigns the backing fields directly instead of going through the properties, so a derived
    ''' class that overrides a setter does not see these initial values pass through it. Any
    ''' argument may be Nothing and is stored as given.
    ''' </summary>
    Public Sub New(ByVal appraisalparameterid As System.Nullable(Of Int32), ByVal description As String, ByVal istextfield As System.Nullable(Of Boolean), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
        Me._AppraisalParameterId = appraisalparameterid
        Me._Description = description
        Me._IsTextField = istextfield
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region "Public Members"

    ' <summary>
    ' Property for AppraisalParameterId 
    ' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AppraisalParameterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property AppraisalParameterId() As System.Nullable(Of Int32)
        Get
            ' Returns the stored Nullable, so callers must check HasValue before reading Value; a
            ' fresh instance gives Nothing here.
            Return Me._AppraisalParameterId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' Stores the value as given, with no check against the identity and read-only flags in
            ' the attribute.
            Me._AppraisalParameterId = value
        End Set
    End Property

    ' <summary>
    ' Property for Description 
    ' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property Description() As String
        Get
            ' May return Nothing if the object was built with the empty constructor and never
            ' assigned.
            Return Me._Description
        End Get
        Set(ByVal value As String)
            ' Accepts Nothing or any length, and does not trim.
            Me._Description = value
        End Set
    End Property

    ' <summary>
    ' Property for IsTextField 
    ' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsTextField", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsTextField() As System.Nullable(Of Boolean)
        Get
            ' Nothing means unset, which is different from False; code that branches on this
            ' should treat the two apart.
            Return Me._IsTextField
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            Me._IsTextField = value
        End Set
    End Property

    ' <summary>
    ' Property for CreatedBy 
    ' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
            ' Nothing is allowed here, and the attribute records AllowDbNull True for this column.
            Return Me._CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._CreatedBy = value
        End Set
    End Property

    ' <summary>
    ' Property for CreatedOn 
    ' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            ' Returns Nothing until set, because the recorded column default is not copied into
            ' the field.
            Return Me._CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            ' Any DateTime is kept as is, with no time-zone or range change.
            Me._CreatedOn = value
        End Set
    End Property

    ' <summary>
    ' Property for LastModifiedBy 
    ' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
        Get
            ' Nothing unless a caller records the modifying user.
            Return Me._LastModifiedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' Does not update LastModifiedOn; callers keep the pair in step.
            Me._LastModifiedBy = value
        End Set
    End Property

    ' <summary>
    ' Property for LastModifiedOn 
    ' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            ' Nothing for a record that was never modified or not yet loaded.
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            ' Stored unchanged; the class never stamps the current time itself.
            Me._LastModifiedOn = value
        End Set
    End Property

#End Region

End Class
End Namespace
