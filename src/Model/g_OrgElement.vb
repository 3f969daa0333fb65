Imports System
Imports System.Runtime.CompilerServices
Imports Pelravia.Bank.Model

Namespace Model
''' <summary>
''' A property bag for one org element. Each private field is exposed through one Overridable
''' property of the same name, with no validation, and the class Inherits AdEntity.
''' </summary>
Public Class g_OrgElement
Inherits AdEntity

    #Region "Class Member Declarations"
    ''' <summary>
    ''' Numeric and date fields are Nullable and the rest are Strings, so any value can be Nothing
    ''' to mean absent, which is distinct from zero or DateTime.MinValue.
    ''' </summary>
    Private _OrgElementId as System.Nullable(Of Int32)
	Private _ParentOrgElementId as System.Nullable(Of Int32)
	Private _OrgElementTypeId as System.Nullable(Of Int32)
	Private _Category as String 
	Private _Code as String 
	Private _Name as String 
	Private _OpeningDate as System.Nullable(Of DateTime)
	Private _Status as System.Nullable(Of Int32)
	Private _StatusDate as System.Nullable(Of DateTime)
	Private _WeekHoliday as String 
	Private _CreatedBy as System.Nullable(Of Int32)
	Private _CreatedOn as System.Nullable(Of DateTime)
	Private _LastModifiedBy as System.Nullable(Of Int32)
	Private _LastModifiedOn as System.Nullable(Of DateTime)
	''' <summary>
	''' This field and its property keep the lower-case spelling addressid, unlike the other
	''' members, and anything that looks members up by name has to use that spelling.
	''' </summary>
	Private _addressid as System.Nullable(Of Int32)
	Private _MappedAccountHeadId as System.Nullable(Of Int32)
    #End Region

    #Region "Default ( Empty ) Class Constuctor"
    ''' <summary>
    ''' The empty constructor leaves every field Nothing, and callers then set properties one at a
    ''' time.
    ''' </summary>
    Public Sub New()
    End Sub
    #End Region

	
	#Region "Parameterized Class Constuctor"
    ''' <summary>
    ''' The parameters follow the field order, and any of them can be Nothing. Many share a type, so
    ''' swapping two of the same type still compiles but stores the values in the wrong fields, for
    ''' example createdby and lastmodifiedby.
    ''' </summary>
    Public Sub New(orgelementid As System.Nullable(Of Int32),parentorgelementid As System.Nullable(Of Int32),orgelementtypeid As System.Nullable(Of Int32),category As String,code As String,name As String,openingdate As System.Nullable(Of DateTime),status As System.Nullable(Of Int32),statusdate As System.Nullable(Of DateTime),weekholiday As String,createdby As System.Nullable(Of Int32),createdon As System.Nullable(Of DateTime),lastmodifiedby As System.Nullable(Of Int32),lastmodifiedon As System.Nullable(Of DateTime),addressid As System.Nullable(Of Int32),mappedaccountheadid As System.Nullable(Of Int32))
		
		Me._OrgElementId = orgelementid
		Me._ParentOrgElementId = parentorgelementid
		Me._OrgElementTypeId = orgelementtypeid
		Me._Category = category
		Me._Code = code
		Me._Name = name
		Me._OpeningDate = openingdate
		Me._Status = status
		Me._StatusDate = statusdate
		Me._WeekHoliday = weekholiday
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
		Me._addressid = addressid
		Me._MappedAccountHeadId = mappedaccountheadid

    End Sub
    #End Region
	
    #Region "Class Property Declarations"
    ''' <summary>
    ''' Each property reads and writes its field directly. Because the properties are Overridable, a
    ''' derived type can change that behaviour, but the parameterized constructor writes the fields
    ''' directly and so bypasses any override.
    ''' </summary>
    Public Overridable Property OrgElementId As System.Nullable(Of Int32) 
	Get
	Return Me._OrgElementId
	End Get
	Set (ByVal value As System.Nullable(Of Int32)) 
	Me._OrgElementId = value
	End Set
	End Property
	
	Public Overridable Property ParentOrgElementId As System.Nullable(Of Int32) 
	Get
	Return Me._ParentOrgElementId
	End Get
	Set (ByVal value As System.Nullable(Of Int32)) 
	Me._ParentOrgElementId = value
	End Set
	End Property
	
	Public Overridable Property OrgElementTypeId As System.Nullable(Of Int32) 
	Get
	Return Me._OrgElementTypeId
	End Get
	Set (ByVal value As System.Nullable(Of Int32)) 
	Me._OrgElementTypeId = value
	End Set
	End Property
	
	Public Overridable Property Category As String 
	Get
	Return Me._Category
	End Get
	Set (ByVal value As String) 
	Me._Category = value
	End Set
	End Property
	
	Public Overridable Property Code As String 
	Get
	Return Me._Code
	End Get
	Set (ByVal value As String) 
	Me._Code = value
	End Set
	End Property
	
	Public Overridable Property Name As String 
	Get
	Return Me._Name
	End Get
	Set (ByVal value As String) 
	Me._Name = value
	End Set
	End Property
	
	Public Overridable Property OpeningDate As System.Nullable(Of DateTime) 
	Get
	Return Me._OpeningDate
	End Get
	Set (ByVal value As System.Nullable(Of DateTime)) 
	Me._OpeningDate = value
	End Set
	End Property
	
	Public Overridable Property Status As System.Nullable(Of Int32) 
	Get
	Return Me._Status
	End Get
	Set (ByVal value As System.Nullable(Of Int32)) 
	Me._Status = value
	End Set
	End Property
	
	Public Overridable Property StatusDate As System.Nullable(Of DateTime) 
	Get
	Return Me._StatusDate
	End Get
	Set (ByVal value As System.Nullable(Of DateTime)) 
	Me._StatusDate = value
	End Set
	End Property
	
	Public Overridable Property WeekHoliday As String 
	Get
	Return Me._WeekHoliday
	End Get
	Set (ByVal value As String) 
	Me._WeekHoliday = value
	End Set
	End Property
	
	Public Overridable Property CreatedBy As System.Nullable(Of Int32) 
	Get
	Return Me._CreatedBy
	End Get
	Set (ByVal value As System.Nullable(Of Int32)) 
	Me._CreatedBy = value
	End Set
	End Property
	
	Public Overridable Property CreatedOn As System.Nullable(Of DateTime) 
	Get
	Return Me._CreatedOn
	End Get
	Set (ByVal value As System.Nullable(Of DateTime)) 
	Me._CreatedOn = value
	End Set
	End Property
	
	Public Overridable Property LastModifiedBy As System.Nullable(Of Int32) 
	Get
	Return Me._LastModifiedBy
	End Get
	Set (ByVal value As System.Nullable(Of Int32)) 
	Me._LastModifiedBy = value
	End Set
	End Property
	
	Public Overridable Property LastModifiedOn As System.Nullable(Of DateTime) 
	Get
	Return Me._LastModifiedOn
	End Get
	Set (ByVal value As System.Nullable(Of DateTime)) 
	Me._LastModifiedOn = value
	End Set
	End Property
	
	Public Overridable Property addressid As System.Nullable(Of Int32) 
	Get
	Return Me._addressid
	End Get
	Set (ByVal value As System.Nullable(Of Int32)) 
	Me._addressid = value
	End Set
	End Property
	
	Public Overridable Property MappedAccountHeadId As System.Nullable(Of Int32) 
	Get
	Return Me._MappedAccountHeadId
	End Get
	Set (ByVal value As System.Nullable(Of Int32)) 
	Me._MappedAccountHeadId = value
	End Set
	End Property
	
    #End Region

End Class
End Namespace
