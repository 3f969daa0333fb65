' Holds one record that links an org element, an account head and an account, plus who created and
' last modified it and when. Every value is a nullable field reached through a plain property. A
' caller either uses the empty constructor and then sets properties one by one, or passes all
' eight values to the full constructor. No member checks or changes a value on its way in or out.
Namespace Model
Public Class G_OrgElement_Head_Ac_Map
    Inherits AdEntity

#Region "Member Variable Declarations"

	''' <summary>
	''' Each field is Nullable, so Nothing means "not set" rather than zero.
	''' </summary>
	Private _OrgElement_Head_Ac_MapId As Nullable(Of Integer)
	Private _OrgElementId As Nullable(Of Integer)
	Private _AccountHeadId As Nullable(Of Integer)
	Private _AccountId As Nullable(Of Integer)
	Private _CreatedBy As Nullable(Of Integer)
	Private _CreatedOn As Nullable(Of DateTime)
	Private _LastModifyBy As Nullable(Of Integer)
	Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves all eight fields as Nothing until their properties are set.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Arguments are assigned by position, and six share the type Integer?, so passing two in the
    ''' wrong order still compiles and silently swaps the values.
    ''' </summary>
    Public Sub New(ByVal orgelement_head_ac_mapid As Nullable(Of Integer), ByVal orgelementid As Nullable(Of Integer), ByVal accountheadid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))

		_OrgElement_Head_Ac_MapId = orgelement_head_ac_mapid
		_OrgElementId = orgelementid
		_AccountHeadId = accountheadid
		_AccountId = accountid
		_CreatedBy = createdby
		_CreatedOn = createdon
		_LastModifyBy = lastmodifyby
		_LastModifiedOn = lastmodifiedon
    End Sub

#End Region

#Region "Public Properties"

	''' <summary>
	''' Properties are Overridable, so a subclass can replace any getter or setter.
	''' </summary>
	Public Overridable Property OrgElement_Head_Ac_MapId() As Nullable(Of Integer)
		Get
			Return _OrgElement_Head_Ac_MapId
		End Get
		Set(ByVal Value As Nullable(Of Integer))
			_OrgElement_Head_Ac_MapId = Value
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

	Public Overridable Property AccountHeadId() As Nullable(Of Integer)
		Get
			Return _AccountHeadId
		End Get
		Set(ByVal Value As Nullable(Of Integer))
			_AccountHeadId = Value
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
	''' The audit dates are stored exactly as passed in, and no time is filled in automatically.
	''' </summary>
	Public Overridable Property CreatedOn() As Nullable(Of DateTime)
		Get
			Return _CreatedOn
		End Get
		Set(ByVal Value As Nullable(Of DateTime))
			_CreatedOn = Value
		End Set
	End Property

	Public Overridable Property LastModifyBy() As Nullable(Of Integer)
		Get
			Return _LastModifyBy
		End Get
		Set(ByVal Value As Nullable(Of Integer))
			_LastModifyBy = Value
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

End Class

End Namespace
