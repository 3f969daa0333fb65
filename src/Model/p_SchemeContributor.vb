' Holds one record linking a scheme to a contributor and follows the same pattern as p_Scheme. Its
' private fields sit behind Overridable pass-through properties, each tagged with an
' AdDbColumnInfoAttribute that describes its column. The attributes name SchemeId and
' ContributorId as foreign keys to p_Scheme.SchemeId and p_Contributor.ContributorId, but the
' class holds only the integer ids, not the related objects. Reaching the linked scheme or
' contributor therefore means looking it up by id. An object is built with the eleven-argument
' constructor or through property sets after the empty constructor, and no value is checked or
' derived.
Imports Pelravia.Bank.Model
Imports Pelravia.Bank.Data.MetaData

Namespace Model

    ''' <summary>
    ''' Each instance stands for one pairing. Nothing here stops two objects from carrying the same
    ''' SchemeId and ContributorId, so any uniqueness rule lies outside this class.
    ''' </summary>
    Public Class p_SchemeContributor
        Private _SchemeContributorId As Nullable(Of Integer)
        Private _SchemeId As Nullable(Of Integer)
        Private _ContributorId As Nullable(Of Integer)
        Private _SeqNo As Nullable(Of Integer)
        Private _ApplicableDate As Nullable(Of Date)
        Private _Remarks As String
        Private _Status As Nullable(Of Integer)
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of Date)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of Date)

        ''' <summary>
        ''' All fields start as Nothing, so a new link has neither side set until SchemeId and
        ''' ContributorId are assigned.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Arguments are copied into the fields in parameter order, and the first four parameters
        ''' are all Nullable(Of Integer). Passing the scheme and contributor ids in swapped order
        ''' compiles and silently links the wrong rows. For example, New(Nothing, 7, 3, ...) stores
        ''' SchemeId 7 and ContributorId 3, while New(Nothing, 3, 7, ...) stores the reverse.
        ''' </summary>
        Public Sub New(ByVal schemecontributorid As Nullable(Of Integer), ByVal schemeid As Nullable(Of Integer), ByVal contributorid As Nullable(Of Integer), ByVal seqno As Nullable(Of Integer), ByVal applicabledate As Nullable(Of Date), ByVal remarks As String, ByVal status As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
            _SchemeContributorId = schemecontributorid
            _SchemeId = schemeid
            _ContributorId = contributorid
            _SeqNo = seqno
            _ApplicableDate = applicabledate
            _Remarks = remarks
            _Status = status
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' This is the identity primary key and is marked read-only in its attribute. The setter
        ''' stays public, so a loaded row's id can still be assigned in code.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, columnName:="SchemeContributorId", AllowDbNull:=False, columnSize:=4, IsPrimaryKey:=True, CoreDbType:="int", IsIdentity:=True, IsAutoIncrement:=True, IsReadOnly:=True, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer))> _
        Public Overridable Property SchemeContributorId() As Nullable(Of Integer)
            Get
                Return _SchemeContributorId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _SchemeContributorId = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute names p_Scheme.SchemeId as the referenced column and marks this column
        ''' non-nullable. This class stores only the number and never checks that a matching scheme
        ''' exists or that the value is not Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, columnName:="SchemeId", AllowDbNull:=False, columnSize:=4, IsForeignKey:=True, fkColumnName:="SchemeId", fkTableName:="p_Scheme", CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer))> _
        Public Overridable Property SchemeId() As Nullable(Of Integer)
            Get
                Return _SchemeId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _SchemeId = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute names p_Contributor.ContributorId as the referenced column. As with
        ''' SchemeId, the id is stored as given with no lookup or null check.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, columnName:="ContributorId", AllowDbNull:=False, columnSize:=4, IsForeignKey:=True, fkColumnName:="ContributorId", fkTableName:="p_Contributor", CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer))> _
        Public Overridable Property ContributorId() As Nullable(Of Integer)
            Get
                Return _ContributorId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ContributorId = value
            End Set
        End Property

        ''' <summary>
        ''' SeqNo is optional in the column and unchecked here, so duplicates, gaps, negative values
        ''' and Nothing are all held exactly as given.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, columnName:="SeqNo", AllowDbNull:=True, columnSize:=4, CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer))> _
        Public Overridable Property SeqNo() As Nullable(Of Integer)
            Get
                Return _SeqNo
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _SeqNo = value
            End Set
        End Property

        ''' <summary>
        ''' ApplicableDate is a single nullable date with no paired end date, unlike p_Scheme's
        ''' FromDate and ToDate. It is not compared with the linked scheme's dates here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, columnName:="ApplicableDate", AllowDbNull:=True, columnSize:=8, CoreDbType:="datetime", NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(Date))> _
        Public Overridable Property ApplicableDate() As Nullable(Of Date)
            Get
                Return _ApplicableDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                _ApplicableDate = value
            End Set
        End Property

        ''' <summary>
        ''' The 255-character column size is recorded only in the attribute; the setter stores
        ''' longer strings unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, columnName:="Remarks", AllowDbNull:=True, columnSize:=255, CoreDbType:="varchar", NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), DataType:=GetType(String))> _
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = value
            End Set
        End Property

        ''' <summary>
        ''' Status is non-nullable in the column but can still hold Nothing in memory. The meaning
        ''' of its integer values is not defined in this class.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, columnName:="Status", AllowDbNull:=False, columnSize:=4, CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer))> _
        Public Overridable Property Status() As Nullable(Of Integer)
            Get
                Return _Status
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _Status = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, columnName:="CreatedBy", AllowDbNull:=True, columnSize:=4, CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer))> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Only CreatedOn declares HasDefaultValue, matching the same property in p_Scheme. In
        ''' memory it remains Nothing until it is assigned.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, columnName:="CreatedOn", AllowDbNull:=True, columnSize:=8, HasDefaultValue:=True, DefaultValue:=0, CoreDbType:="datetime", NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(Date))> _
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                _CreatedOn = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, columnName:="LastModifiedBy", AllowDbNull:=True, columnSize:=4, CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(Integer))> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' LastModifiedOn is never refreshed automatically. Whoever changes any other property has
        ''' to set it, along with LastModifiedBy.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, columnName:="LastModifiedOn", AllowDbNull:=True, columnSize:=8, CoreDbType:="datetime", NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(Date))> _
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                _LastModifiedOn = value
            End Set
        End Property

    End Class
End Namespace
