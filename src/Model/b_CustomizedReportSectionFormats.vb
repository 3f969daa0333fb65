Namespace Model
	''' <summary>
	''' Holds one section's values in nullable fields so any of them can stay unset, and each
	''' property only reads or writes its backing field without checks.
	''' </summary>
	Public Class b_CustomizedReportSectionFormats
		Inherits AdEntity

#Region "Entity behaviours"

		''' <summary>
		''' Leaves every field at Nothing, so a caller can fill the properties one by one
		''' afterwards.
		''' </summary>
		Sub New()
		End Sub

		''' <summary>
		''' Stores the five arguments as given, so Nothing or negative values pass through
		''' unchanged.
		''' </summary>
		Sub New(ByVal customizedreportsectionformatid As Nullable(Of Integer), ByVal customizedreportid As Nullable(Of Integer), ByVal sectionname As String, ByVal height As Nullable(Of Integer), ByVal enablesuppress As Nullable(Of Boolean))
			Me._CustomizedReportSectionFormatId = customizedreportsectionformatid
			Me._CustomizedReportId = customizedreportid
			Me._SectionName = sectionname
			Me._Height = height
			Me._EnableSuppress = enablesuppress
		End Sub

#End Region

#Region "Model Properties Variables"

		''' <summary>
		''' Nothing means no id has been assigned, because the class never sets one itself.
		''' </summary>
		Private _CustomizedReportSectionFormatId As Nullable(Of Integer)
		Private _CustomizedReportId As Nullable(Of Integer)
		Private _SectionName As String
		''' <summary>
		''' Any integer is accepted here, including zero or negative.
		''' </summary>
		Private _Height As Nullable(Of Integer)
		''' <summary>
		''' Has three states: True, False, or Nothing when not given.
		''' </summary>
		Private _EnableSuppress As Nullable(Of Boolean)

#End Region

#Region "Model Properties"

		''' <summary>
		''' Overridable, so a derived type may replace this plain get and set.
		''' </summary>
		Public Overridable Property CustomizedReportSectionFormatId() As Nullable(Of Integer)
			Get
				Return _CustomizedReportSectionFormatId
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_CustomizedReportSectionFormatId = Value
			End Set
		End Property

		Public Overridable Property CustomizedReportId() As Nullable(Of Integer)
			Get
				Return _CustomizedReportId
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_CustomizedReportId = Value
			End Set
		End Property

		Public Overridable Property SectionName() As String
			Get
				Return _SectionName
			End Get
			Set(ByVal Value As String)
				_SectionName = Value
			End Set
		End Property

		Public Overridable Property Height() As Nullable(Of Integer)
			Get
				Return _Height
			End Get
			Set(ByVal Value As Nullable(Of Integer))
				_Height = Value
			End Set
		End Property

		Public Overridable Property EnableSuppress() As Nullable(Of Boolean)
			Get
				Return _EnableSuppress
			End Get
			Set(ByVal Value As Nullable(Of Boolean))
				_EnableSuppress = Value
			End Set
		End Property

#End Region

	End Class
End Namespace
