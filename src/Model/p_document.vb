Imports System
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model

    ''' <summary>
    ''' Holds one document row as plain data, with a field and matching property for each column:
    ''' the key, a scheme purpose reference, name, remarks, an active flag and audit fields for who
    ''' created or last changed it and when. Every value type is Nullable, so "not set" stays
    ''' distinct from 0, False or a real date. The object can be filled either through the full
    ''' constructor or through the property setters after the parameterless constructor. It also
    ''' inherits from AdEntity.
    ''' </summary>
    Public Class p_document
        Inherits AdEntity
#Region "Variables"
        ''' <summary>
        ''' Nullable fields start as Nothing, which lets code that maps this object to a database
        ''' tell a value that was never set from a stored zero or False.
        ''' </summary>
        Private _DocumentId As Nullable(Of Int32)
        Private _SchemePurposeId As Nullable(Of Int32)
        Private _DocumentName As String
        Private _Remarks As String
        ''' <summary>
        ''' IsActive has three states: Nothing, True or False.
        ''' </summary>
        Private _IsActive As Nullable(Of Boolean)
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)
#End Region 'Variables

#Region "Constructors"

        ''' <summary>
        ''' The parameterless constructor leaves every field Nothing, so reflection-based mappers
        ''' can create an empty instance and fill it property by property.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Each argument is stored as given, with no validation or defaults; passing Nothing leaves
        ''' that field unset.
        ''' </summary>
        Public Sub New(ByVal documentid As Nullable(Of Int32), ByVal schemepurposeid As Nullable(Of Int32), ByVal documentname As String, ByVal remarks As String, ByVal isactive As Nullable(Of Boolean), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            Me._DocumentId = documentid
            Me._SchemePurposeId = schemepurposeid
            Me._DocumentName = documentname
            Me._Remarks = remarks
            Me._IsActive = isactive
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region 'Constructors

#Region "Properties"
        ''' <summary>
        ''' Each property simply reads or writes its field. Being Overridable, the accessors can be
        ''' replaced by a derived type.
        ''' </summary>
        Public Overridable Property DocumentId As Nullable(Of Int32)
            Get
                Return Me._DocumentId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                Me._DocumentId = Value
            End Set
        End Property

        Public Overridable Property SchemePurposeId As Nullable(Of Int32)
            Get
                Return Me._SchemePurposeId
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                Me._SchemePurposeId = Value
            End Set
        End Property

        Public Overridable Property DocumentName As String
            Get
                Return Me._DocumentName
            End Get
            Set(ByVal Value As String)
                Me._DocumentName = Value
            End Set
        End Property

        Public Overridable Property Remarks As String
            Get
                Return Me._Remarks
            End Get
            Set(ByVal Value As String)
                Me._Remarks = Value
            End Set
        End Property

        Public Overridable Property IsActive As Nullable(Of Boolean)
            Get
                Return Me._IsActive
            End Get
            Set(ByVal Value As Nullable(Of Boolean))
                Me._IsActive = Value
            End Set
        End Property

        Public Overridable Property CreatedBy As Nullable(Of Int32)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                Me._CreatedBy = Value
            End Set
        End Property

        Public Overridable Property CreatedOn As Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                Me._CreatedOn = Value
            End Set
        End Property

        Public Overridable Property LastModifiedBy As Nullable(Of Int32)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal Value As Nullable(Of Int32))
                Me._LastModifiedBy = Value
            End Set
        End Property

        Public Overridable Property LastModifiedOn As Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                Me._LastModifiedOn = Value
            End Set
        End Property

#End Region 'Properties

    End Class 'p_document

End Namespace
