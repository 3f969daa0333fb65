Option Strict On
Option Explicit On 
Imports System
Namespace Model
    ''' <summary>
    ''' Plain data holder for one cl_CcpcMapping row. Every field is Nullable, so Nothing can stand
    ''' for a NULL column or, in the data access Update, for a column to leave unchanged.
    ''' </summary>
    Public Class cl_CcpcMapping

#Region "Member Variables"

        Private _CcpcMappingId As Nullable(Of Integer)
        Private _CcpcOrgElementId As Nullable(Of Integer)
        Private _OrgElementId As Nullable(Of Integer)
        ''' <summary>
        ''' AccountId is carried by the model but is not part of the insert, update or BuildList
        ''' mapping; only the reflection-based DataTable conversions touch it.
        ''' </summary>
        Private _AccountId As Nullable(Of Integer)
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region "Constructors"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments follow the field order, with accountid fourth, between orgelementid and
        ''' createdby. Each is stored as given, with no checks.
        ''' </summary>
        Public Sub New(ByVal ccpcmappingid As Nullable(Of Integer), ByVal ccpcorgelementid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            _CcpcMappingId = ccpcmappingid
            _CcpcOrgElementId = ccpcorgelementid
            _OrgElementId = orgelementid
            _AccountId = accountid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' Properties are Overridable and hold no logic. The reflection-based conversions in the
        ''' data access class treat them as the model's columns, so each property name must equal a
        ''' column name.
        ''' </summary>
        Public Overridable Property CcpcMappingId() As Nullable(Of Integer)
            Get
                Return _CcpcMappingId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CcpcMappingId = Value
            End Set
        End Property

        Public Overridable Property CcpcOrgElementId() As Nullable(Of Integer)
            Get
                Return _CcpcOrgElementId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CcpcOrgElementId = Value
            End Set
        End Property

        Public Overridable Property OrgElementId() As Nullable(Of Integer)
            Get
                Return _OrgElementId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _OrgElementId = Value
            End Set
        End Property

        Public Overridable Property AccountId() As Nullable(Of Integer)
            Get
                Return _AccountId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _AccountId = Value
            End Set
        End Property

        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' For the date properties, the data access layer reads DateTime.MinValue as a request for
        ''' NULL rather than as a real date.
        ''' </summary>
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property

#End Region

    End Class 'cl_CcpcMapping

End Namespace 'Pelravia.Bank.Model
