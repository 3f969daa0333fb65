Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Pelravia.Common.DataAccessComponent
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql


Namespace Model
	#Region "oss_alm_SubGroup Class"
	''' <summary>
	''' Base class for oss_alm_SubGroup Object
	''' </summary>
	Public Class oss_alm_SubGroup 

		#Region "Member Variables"
        ''' <summary>
        ''' Value-typed fields are Nullable, so "not set" is distinct from 0, False or any real
        ''' date. The string fields use Nothing for the same purpose.
        ''' </summary>
        Private _SubGroupId As System.Nullable(Of Integer)
        ''' <summary>
        ''' GroupId is stored next to SubGroupId as a plain value; this class does not check that
        ''' the two relate in any way.
        ''' </summary>
        Private _GroupId As System.Nullable(Of Integer)
        Private _SubGroupCode As String
        Private _SubGroupName As String
        Private _IsConsolidate As System.Nullable(Of Boolean)
        Private _Remarks As String
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of DateTime)

		#End Region

		#Region "Constructors"
		''' <summary>
		''' Initializes a new instance of the oss_alm_SubGroup class.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Initializes a new instance of the oss_alm_SubGroup class.
		''' </summary>
		Public Sub New(ByVal subgroupid As System.Nullable(Of Integer), ByVal groupid As System.Nullable(Of Integer), ByVal subgroupcode As String, ByVal subgroupname As String, ByVal isconsolidate As System.Nullable(Of Boolean), ByVal remarks As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            ' Each argument is copied to its field in parameter order with no checks. Nothing is
            ' stored as given, so any field can start out unset.
            Me._SubGroupId = subgroupid
            Me._GroupId = groupid
            Me._SubGroupCode = subgroupcode
            Me._SubGroupName = subgroupname
            Me._IsConsolidate = isconsolidate
            Me._Remarks = remarks
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
		End Sub

		#End Region

		#Region "Public Properties"
		''' <summary>
		''' The properties pass straight through to their fields, with no validation, conversion or
		''' change tracking. They are Overridable, so a subclass can intercept reads and writes.
		''' </summary>
		Public Overridable Property SubGroupId() As System.Nullable(Of Integer)
			Get
				Return _SubGroupId
			End Get
			Set(ByVal value As System.Nullable(Of Integer))
                _SubGroupId = value
			End Set
        End Property

        Public Overridable Property GroupId() As System.Nullable(Of Integer)
            Get
                Return _GroupId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _GroupId = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing and an empty string are different values here; no normalisation happens on set.
        ''' </summary>
        Public Overridable Property SubGroupCode() As String
			Get
				Return _SubGroupCode
			End Get
			Set(ByVal value As String)
                _SubGroupCode = value
			End Set
        End Property

        Public Overridable Property SubGroupName() As String
            Get
                Return _SubGroupName
            End Get
            Set(ByVal value As String)
                _SubGroupName = value
            End Set
        End Property

        ''' <summary>
        ''' IsConsolidate has three states: True, False, or Nothing when no value has been given.
        ''' </summary>
        Public Overridable Property IsConsolidate() As System.Nullable(Of Boolean)
            Get
                Return _IsConsolidate
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                _IsConsolidate = value
            End Set
        End Property

        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = value
            End Set
        End Property

        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' A Nothing date means unset. A DateTime.MinValue assigned here is kept as a real value by
        ''' this class; only callers can treat it as empty.
        ''' </summary>
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' LastModifiedOn follows the same rule as CreatedOn; the class does not compare or order
        ''' the two dates.
        ''' </summary>
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class

#End Region

End Namespace
