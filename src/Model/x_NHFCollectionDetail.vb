' Holds one detail record as eight nullable values: an id of its own, the id of its parent
' collection, an account id, an amount, and who created and last modified it and when. Values come
' in through the full constructor or through the properties, and go back out unchanged through the
' same properties. Nothing here validates, computes or saves a value, and no method depends on
' another being called first.
Option Strict On
Option Explicit On
Imports System
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Framework.DataAccessComponent
Imports Pelravia.Framework.Entity
Imports System.Data.SqlClient

Namespace Model

    ''' <summary>
    ''' x_NHFCollectionDetail is responsible for 
    ''' holding the data
    ''' </summary>
    Public Class x_NHFCollectionDetail
        Inherits AdEntity

#Region "x_NHFCollectionDetail Constructors"
        ''' <summary>
        ''' Leaves every field as Nothing, so each HasValue is False until a property is set. This
        ''' suits callers that fill the record one property at a time.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies each argument into its matching field with no checks, so Nothing is accepted
        ''' anywhere. For example, passing Nothing for amount leaves Amount.HasValue False, while
        ''' passing 0D stores a real zero.
        ''' </summary>
        Public Sub New _
                        (ByVal nhfcollectiondetailid As Nullable(Of Int32), _
                            ByVal nhfcollectionid As Nullable(Of Int32), _
                            ByVal accountid As Nullable(Of Int32), _
                            ByVal amount As Nullable(Of Decimal), _
                            ByVal createdby As Nullable(Of Int32), _
                            ByVal createdon As Nullable(Of DateTime), _
                            ByVal lastmodifiedby As Nullable(Of Int32), _
                            ByVal lastmodifiedon As Nullable(Of DateTime))
            _NHFCollectionDetailId = nhfcollectiondetailid
            _NHFCollectionId = nhfcollectionid
            _AccountId = accountid
            _Amount = amount
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub
#End Region

#Region "x_NHFCollectionDetail Properties"

        ''' <summary>
        ''' Every property stores and returns its field as is. Being Overridable, a subclass can add
        ''' behaviour to either side without changing callers.
        ''' </summary>
        Public Overridable Property NHFCollectionDetailId() As Nullable(Of Int32)
            Set(ByVal value As Nullable(Of Int32))
                _NHFCollectionDetailId = value
            End Set
            Get
                Return _NHFCollectionDetailId
            End Get
        End Property
        Public Overridable Property NHFCollectionId() As Nullable(Of Int32)
            Set(ByVal value As Nullable(Of Int32))
                _NHFCollectionId = value
            End Set
            Get
                Return _NHFCollectionId
            End Get
        End Property
        Public Overridable Property AccountId() As Nullable(Of Int32)
            Set(ByVal value As Nullable(Of Int32))
                _AccountId = value
            End Set
            Get
                Return _AccountId
            End Get
        End Property
        ''' <summary>
        ''' No range or sign check is made, so a negative, zero or very large Decimal is kept
        ''' exactly as given.
        ''' </summary>
        Public Overridable Property Amount() As Nullable(Of Decimal)
            Set(ByVal value As Nullable(Of Decimal))
                _Amount = value
            End Set
            Get
                Return _Amount
            End Get
        End Property
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Set(ByVal value As Nullable(Of Int32))
                _CreatedBy = value
            End Set
            Get
                Return _CreatedBy
            End Get
        End Property
        ''' <summary>
        ''' Neither this timestamp nor LastModifiedOn is filled in automatically. They hold whatever
        ''' the caller supplies, including Nothing.
        ''' </summary>
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
            Get
                Return _CreatedOn
            End Get
        End Property
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Set(ByVal value As Nullable(Of Int32))
                _LastModifiedBy = value
            End Set
            Get
                Return _LastModifiedBy
            End Get
        End Property
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
            Get
                Return _LastModifiedOn
            End Get
        End Property

#End Region

#Region "x_NHFCollectionDetail Private members"
        ''' <summary>
        ''' These backing fields are read and written only by the constructors and properties above.
        ''' </summary>
        Private _NHFCollectionDetailId As Nullable(Of Int32)
        Private _NHFCollectionId As Nullable(Of Int32)
        Private _AccountId As Nullable(Of Int32)
        Private _Amount As Nullable(Of Decimal)
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

    End Class

End Namespace
