' Carries one set of values for a report command parameter as eight private fields, each exposed
' through an overridable property. There is no base class, logic or validation: the constructors
' and setters store whatever they are given. Every field is a Nullable or a String, so any value
' can be left as Nothing to show it is unset, and IsOptional therefore has three states: Nothing,
' True and False.
#Region " Imports "
Imports System
Imports AdOnline.UiMetadata
#End Region

Namespace Model

	Public Class b_CustomizedReportCommandParameters

#Region " Private Members "

		''' <summary>
		''' These fields are only reached through the properties below; no other code in this class
		''' reads or changes them.
		''' </summary>
		Private _CustomizedReportCommandParameterId As  Nullable(Of Integer)
		Private _CustomizedReportId As  Nullable(Of Integer)
		Private _Name As  String
		Private _Size As  Nullable(Of Integer)
		Private _Caption As  String
		Private _Type As  String
		Private _CustRptSessionObjId As  Nullable(Of Integer)
		Private _IsOptional As  Nullable(Of Boolean)

#End Region

#Region " Constructors "

		Public Sub New()
		End Sub

		''' <summary>
		''' Each argument is copied into the field of the same name as it is, so an object built
		''' here matches one built with New() and then given each property in turn.
		''' </summary>
		Public Sub New(ByVal customizedreportcommandparameterid As Nullable(Of Int32), ByVal customizedreportid As Nullable(Of Int32), ByVal name As String, ByVal size As Nullable(Of Int32), ByVal caption As String, ByVal type As String, ByVal custrptsessionobjid As Nullable(Of Int32), ByVal isoptional As Nullable(Of Boolean))

			Me._CustomizedReportCommandParameterId = customizedreportcommandparameterid
			Me._CustomizedReportId = customizedreportid
			Me._Name = name
			Me._Size = size
			Me._Caption = caption
			Me._Type = type
			Me._CustRptSessionObjId = custrptsessionobjid
			Me._IsOptional = isoptional
		End Sub

#End Region

#Region " Public Properties "

' Column Name: CustomizedReportCommandParameterId
		Public overridable Property CustomizedReportCommandParameterId() As Nullable(Of Integer)
			Get
				Return Me._CustomizedReportCommandParameterId
			End Get
			Set (ByVal value AS Nullable(Of Integer))
				_CustomizedReportCommandParameterId = value
			End Set
		End Property

' Column Name: CustomizedReportId
		Public overridable Property CustomizedReportId() As Nullable(Of Integer)
			Get
				Return Me._CustomizedReportId
			End Get
			Set (ByVal value AS Nullable(Of Integer))
				_CustomizedReportId = value
			End Set
		End Property

' Column Name: Name
		Public overridable Property Name() As String
			Get
				Return Me._Name
			End Get
			Set (ByVal value AS String)
				_Name = value
			End Set
		End Property

' Column Name: Size
		Public overridable Property Size() As Nullable(Of Integer)
			Get
				Return Me._Size
			End Get
			Set (ByVal value AS Nullable(Of Integer))
				_Size = value
			End Set
		End Property

' Column Name: Caption
		Public overridable Property Caption() As String
			Get
				Return Me._Caption
			End Get
			Set (ByVal value AS String)
				_Caption = value
			End Set
		End Property

' Column Name: Type
		Public overridable Property Type() As String
			Get
				Return Me._Type
			End Get
			Set (ByVal value AS String)
				_Type = value
			End Set
		End Property

' Column Name: CustRptSessionObjId
		Public overridable Property CustRptSessionObjId() As Nullable(Of Integer)
			Get
				Return Me._CustRptSessionObjId
			End Get
			Set (ByVal value AS Nullable(Of Integer))
				_CustRptSessionObjId = value
			End Set
		End Property

' Column Name: IsOptional
		Public overridable Property IsOptional() As Nullable(Of Boolean)
			Get
				Return Me._IsOptional
			End Get
			Set (ByVal value AS Nullable(Of Boolean))
				_IsOptional = value
			End Set
		End Property

#End Region

	End Class

End Namespace
