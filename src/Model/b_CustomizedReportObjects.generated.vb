''' <summary>
''' The generated SuperClass for the <see cref="b_CustomizedReportObjects"></see> class.
''' </summary>
''' <remarks>
'''This class is generated. This class provides the capability to store the entity <see cref="b_CustomizedReportObjects"></see> objects.
''' </remarks>
Namespace Model
Public Class b_CustomizedReportObjects 
    Inherits AdEntity

#Region "Initialize Data "
    ''' <summary>
    ''' Initializes a new instance of the <see cref="b_CustomizedReportObjects"></see> class.
    ''' </summary>
    Public Sub New() 
    End Sub

    Public Sub New(ByVal customizedreportobjectid As System.Nullable(Of Integer), ByVal customizedreportid As System.Nullable(Of Integer), ByVal objectname As String, ByVal text As String, ByVal dbfieldname As String, ByVal mappeddbfieldname As String, ByVal left As System.Nullable(Of Integer), ByVal width As System.Nullable(Of Integer), ByVal section As String, ByVal enablesuppress As System.Nullable(Of Boolean)) 
        Me._CustomizedReportObjectId = customizedreportobjectid
        Me._CustomizedReportId = customizedreportid
        Me._ObjectName = objectname
        Me._Text = text
        Me._DbFieldName = dbfieldname
        Me._MappedDbFieldName = mappeddbfieldname
        Me._Left = left
        Me._Width = width
        Me._Section = section
        Me._EnableSuppress = enablesuppress
    End Sub

#End Region

#Region "Public Properties "
	
	Private _CustomizedReportObjectId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Gets or sets the CustomizedReportObjectId.
    ''' </summary>
    Public Overridable Property CustomizedReportObjectId As System.Nullable(Of Integer)
        Get
            Return Me._CustomizedReportObjectId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._CustomizedReportObjectId = value
        End Set
    End Property


	Private _CustomizedReportId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Gets or sets the CustomizedReportId.
    ''' </summary>
    Public Overridable Property CustomizedReportId As System.Nullable(Of Integer)
        Get
            Return Me._CustomizedReportId
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._CustomizedReportId = value
        End Set
    End Property


	Private _ObjectName As String
    ''' <summary>
    ''' Gets or sets the ObjectName.
    ''' </summary>
    Public Overridable Property ObjectName As String
        Get
            Return Me._ObjectName
        End Get
        Set(ByVal value As String)
            Me._ObjectName = value
        End Set
    End Property


	Private _Text As String
    ''' <summary>
    ''' Gets or sets the Text.
    ''' </summary>
    Public Overridable Property Text As String
        Get
            Return Me._Text
        End Get
        Set(ByVal value As String)
            Me._Text = value
        End Set
    End Property


	Private _DbFieldName As String
    ''' <summary>
    ''' Gets or sets the DbFieldName.
    ''' </summary>
    Public Overridable Property DbFieldName As String
        Get
            Return Me._DbFieldName
        End Get
        Set(ByVal value As String)
            Me._DbFieldName = value
        End Set
    End Property


	Private _MappedDbFieldName As String
    ''' <summary>
    ''' Gets or sets the MappedDbFieldName.
    ''' </summary>
    Public Overridable Property MappedDbFieldName As String
        Get
            Return Me._MappedDbFieldName
        End Get
        Set(ByVal value As String)
            Me._MappedDbFieldName = value
        End Set
    End Property


	Private _Left As System.Nullable(Of Integer)
    ''' <summary>
    ''' Gets or sets the Left.
    ''' </summary>
    Public Overridable Property Left As System.Nullable(Of Integer)
        Get
            Return Me._Left
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._Left = value
        End Set
    End Property


	Private _Width As System.Nullable(Of Integer)
    ''' <summary>
    ''' Gets or sets the Width.
    ''' </summary>
    Public Overridable Property Width As System.Nullable(Of Integer)
        Get
            Return Me._Width
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            Me._Width = value
        End Set
    End Property


	Private _Section As String
    ''' <summary>
    ''' Gets or sets the Section.
    ''' </summary>
    Public Overridable Property Section As String
        Get
            Return Me._Section
        End Get
        Set(ByVal value As String)
            Me._Section = value
        End Set
    End Property


	Private _EnableSuppress As System.Nullable(Of Boolean)
    ''' <summary>
    ''' Gets or sets the EnableSuppress.
    ''' </summary>
    Public Overridable Property EnableSuppress As System.Nullable(Of Boolean)
        Get
            Return Me._EnableSuppress
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            Me._EnableSuppress = value
        End Set
    End Property


#End Region

End Class
End Namespace
