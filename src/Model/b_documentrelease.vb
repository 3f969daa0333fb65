#Region "Namespaces"
Imports System.Data.Common

Imports Microsoft.VisualBasic

Imports AdDataAccessComponent

#End Region

Namespace Model
    ''' <summary>
    ''' Modeled On : b_DocumentRelease
    ''' Database Table Name :  b_DocumentRelease
    ''' </summary>
    Public Class b_DocumentRelease
        Inherits AdEntity

#Region "Member Variables"

        ''' <summary>
        ''' Each field is nullable so Nothing can mean not set. The data access layer writes NULL on
        ''' insert and skips the column on update for such values.
        ''' </summary>
        Private _DocumentReleaseId As System.Nullable(Of Int32)
        Private _AccountId As System.Nullable(Of Int32)
        Private _ReleaseDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' String is already a reference type, so Nothing plays the same role here without a
        ''' Nullable wrapper.
        ''' </summary>
        Private _Remarks As String

        ''' <summary>
        ''' These audit fields are plain values, and nothing in this class fills them in
        ''' automatically.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Int32)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Int32)
        Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region 'Member Variables

#Region "Constructor(s)"

        ''' <summary>
        ''' This constructor initializes b_DocumentRelease type object
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' This constructor initializes b_DocumentRelease type object with given parameters
        ''' </summary>
        Public Sub New(ByVal documentreleaseid As System.Nullable(Of Int32), _
         ByVal accountid As System.Nullable(Of Int32), _
         ByVal releasedate As System.Nullable(Of DateTime), _
         ByVal remarks As String, _
         ByVal createdby As System.Nullable(Of Int32), _
         ByVal createdon As System.Nullable(Of DateTime), _
         ByVal lastmodifiedby As System.Nullable(Of Int32), _
         ByVal lastmodifiedon As System.Nullable(Of DateTime))

            ' Assigns all eight values directly, with no validation or defaulting, and any
            ' argument may be Nothing.
            Me._DocumentReleaseId = documentreleaseid
            Me._AccountId = accountid
            Me._ReleaseDate = releasedate
            Me._Remarks = remarks
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon

        End Sub

#End Region 'Constructor(s)

#Region "Public Properties"

        ''' <summary>
        ''' The data access layer fills this from the database. Insert ignores it and reports the
        ''' generated key separately, while Update and Delete use it as the default row key.
        ''' </summary>
        Public Overridable Property DocumentReleaseId() As System.Nullable(Of Int32)
            Get
                Return _DocumentReleaseId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _DocumentReleaseId = value
            End Set
        End Property

        ''' <summary>
        ''' Int32.MinValue in this or the other integer properties clears the column on Update but
        ''' is written as is on Insert.
        ''' </summary>
        Public Overridable Property AccountId() As System.Nullable(Of Int32)
            Get
                Return _AccountId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _AccountId = value
            End Set
        End Property

        ''' <summary>
        ''' Setting DateTime.MinValue here means NULL to both Insert and Update rather than the date
        ''' itself.
        ''' </summary>
        Public Overridable Property ReleaseDate() As System.Nullable(Of DateTime)
            Get
                Return _ReleaseDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _ReleaseDate = value
            End Set
        End Property

        ''' <summary>
        ''' Reflection-based conversion uses this and every other property name as a DataTable
        ''' column name, so renaming a property changes the expected column.
        ''' </summary>
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = value
            End Set
        End Property

        Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property

        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _LastModifiedBy = value
            End Set
        End Property

        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

#End Region 'Public Properties


    End Class
End Namespace
