' Holds one consultant record as a plain data object: each property wraps a private backing field
' with no logic beyond get and set. Each property carries an AdDbColumnInfo attribute that records
' its column's name, type, size, nullability, identity and default. Integer and date values are
' Nullable, and every field, including those of value type, starts as Nothing until it is
' assigned. The object can be filled one property at a time after the parameterless constructor,
' or all at once through the ten-argument constructor.
Imports System
Imports Pelravia.Bank.ComponentModel
Imports System.ComponentModel

Namespace Model
    Public Class t_Consultant

#Region "Model Properties"

        ''' <summary>
        ''' Stays Nothing until it is assigned, so a consultant built in memory can exist without an
        ''' id.
        ''' </summary>
        Private _ConsultantId As Nullable(Of Integer)

        ''' <summary>
        ''' Marks the column as an auto-increment identity and a read-only primary key, so its value
        ''' is expected to come from the database rather than from the caller.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnName:="ConsultantId", IsIdentity:=True, IsAutoIncrement:=True, IsPrimaryKey:=True, IsReadOnly:=True, CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnSize:=4, DataType:=GetType(Integer))> _
        Public Overridable Property ConsultantId() As Nullable(Of Integer)
            Get
                Return _ConsultantId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _ConsultantId = value
            End Set
        End Property
        ''' <summary>
        ''' No length check happens here: the setter stores any string, including Nothing or text
        ''' longer than the ColumnSize of 100 in the attribute below.
        ''' </summary>
        Private _Name As String

        <AdDbColumnInfo(DbType:=DbType.String, ColumnName:="Name", CoreDbType:="varchar", NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), ColumnSize:=100, DataType:=GetType([String]))> _
        Public Overridable Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property
        Private _PromotorName As String

        <AdDbColumnInfo(DbType:=DbType.String, ColumnName:="PromotorName", CoreDbType:="varchar", NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), ColumnSize:=100, DataType:=GetType([String]))> _
        Public Overridable Property PromotorName() As String
            Get
                Return _PromotorName
            End Get
            Set(ByVal value As String)
                _PromotorName = value
            End Set
        End Property
        ''' <summary>
        ''' The attribute below gives this column a ColumnSize of 255, wider than the 100 used for
        ''' Name and PromotorName.
        ''' </summary>
        Private _TitleOfProposal As String

        <AdDbColumnInfo(DbType:=DbType.String, ColumnName:="TitleOfProposal", CoreDbType:="varchar", NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), ColumnSize:=255, DataType:=GetType([String]))> _
        Public Overridable Property TitleOfProposal() As String
            Get
                Return _TitleOfProposal
            End Get
            Set(ByVal value As String)
                _TitleOfProposal = value
            End Set
        End Property
        Private _Experience As String

        ''' <summary>
        ''' Experience is one of the few string columns flagged AllowDbNull, and it has the largest
        ''' ColumnSize (2000) in the class.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnName:="Experience", AllowDbNull:=True, CoreDbType:="varchar", NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), ColumnSize:=2000, DataType:=GetType([String]))> _
        Public Overridable Property Experience() As String
            Get
                Return _Experience
            End Get
            Set(ByVal value As String)
                _Experience = value
            End Set
        End Property
        ''' <summary>
        ''' The attribute declares a database default of 0, but this field still starts as Nothing
        ''' because the class never applies that default itself.
        ''' </summary>
        Private _Status As Nullable(Of Integer)

        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnName:="Status", CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), HasDefaultValue:=True, DefaultValue:=0, ColumnSize:=4, DataType:=GetType(Integer))> _
        Public Overridable Property Status() As Nullable(Of Integer)
            Get
                Return _Status
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _Status = value
            End Set
        End Property
        Private _CreatedBy As Nullable(Of Integer)

        ''' <summary>
        ''' CreatedBy and LastModifiedBy are Nullable Integer columns with AllowDbNull, so an
        ''' unsaved or anonymous record can leave them empty.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnName:="CreatedBy", AllowDbNull:=True, CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnSize:=4, DataType:=GetType(Integer))> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property
        Private _CreatedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' CreatedOn declares HasDefaultValue with DefaultValue 0, while LastModifiedOn declares no
        ''' default; both fields still start as Nothing in memory.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnName:="CreatedOn", AllowDbNull:=True, CoreDbType:="datetime", NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), HasDefaultValue:=True, DefaultValue:=0, ColumnSize:=8, DataType:=GetType([DateTime]))> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property
        Private _LastModifiedBy As Nullable(Of Integer)

        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnName:="LastModifiedBy", AllowDbNull:=True, CoreDbType:="int", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), ColumnSize:=4, DataType:=GetType(Integer))> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property
        Private _LastModifiedOn As Nullable(Of DateTime)

        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnName:="LastModifiedOn", AllowDbNull:=True, CoreDbType:="datetime", NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), ColumnSize:=8, DataType:=GetType([DateTime]))> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property
#End Region

#Region "Optional Overload Constructors"
        ''' <summary>
        ''' Leaves every backing field at Nothing, so all properties read as empty until they are
        ''' set.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The arguments follow the property order. They are written straight into the backing
        ''' fields, so any setter override in a subclass does not run during construction. For
        ''' example, New(Nothing, "A", "B", "C", Nothing, 1, Nothing, Nothing, Nothing, Nothing)
        ''' yields ConsultantId Nothing and Status 1.
        ''' </summary>
        Public Sub New(ByVal consultantid As Nullable(Of Integer), ByVal name As String, ByVal promotorname As String, ByVal titleofproposal As String, ByVal experience As String, ByVal status As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            _ConsultantId = consultantid
            _Name = name
            _PromotorName = promotorname
            _TitleOfProposal = titleofproposal
            _Experience = experience
            _Status = status
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            ' No value is checked or defaulted here. Nothing passed for Status or CreatedOn stays
            ' Nothing and does not become the default declared in the attributes.
            _LastModifiedOn = lastmodifiedon

        End Sub
#End Region

    End Class
End Namespace
