' Holds one group record as eight nullable or string properties, with no base class and no column
' attributes, making it a plain data carrier whose values are stored and returned unchanged. It is
' filled either property by property after the empty constructor, or all at once through the full
' one.
#Region " Imports "

Imports System
Imports System.Xml.Serialization

#End Region

Namespace Model

    ''' <summary>
    ''' Unlike lg_SuitCase, it inherits only from Object and has no AdDbColumnInfo metadata, so
    ''' nothing in the class itself describes how its properties map to columns.
    ''' </summary>
    Public Class oss_alm_Group

#Region " Constructors "

        ''' <summary>
        ''' MyBase.New() runs Object's constructor here, leaving every field at Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The audit parameters come createdby then createdon, the reverse of lg_SuitCase's
        ''' constructor. groupcode, groupname and remarks are all String, so swapping them compiles
        ''' and stores text in the wrong property.
        ''' </summary>
        Public Sub New( _
            ByVal groupid As System.Nullable(Of Integer), _
            ByVal groupcode As String, _
            ByVal groupname As String, _
            ByVal remarks As String, _
            ByVal createdby As System.Nullable(Of Integer), _
            ByVal createdon As System.Nullable(Of DateTime), _
            ByVal lastmodifiedby As System.Nullable(Of Integer), _
            ByVal lastmodifiedon As System.Nullable(Of DateTime))

            ' Chaining means any setup placed in the parameterless constructor also applies to
            ' objects built through this overload.
            Me.New()

            ' Assigns fields directly, bypassing the Overridable setters, so a derived class's
            ' overrides do not run during construction.
            _GroupId = groupid
            _GroupCode = groupcode
            _GroupName = groupname
            _Remarks = remarks
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon

        End Sub

#End Region

#Region " Properties "


        Private _GroupId As System.Nullable(Of Integer)
        Public Overridable Property GroupId() As System.Nullable(Of Integer)
            Get
                Return _GroupId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _GroupId = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored exactly as given; nothing here checks the code for uniqueness, emptiness or
        ''' Nothing.
        ''' </summary>
        Private _GroupCode As String
        Public Overridable Property GroupCode() As String
            Get
                Return _GroupCode
            End Get
            Set(ByVal Value As String)
                _GroupCode = Value
            End Set
        End Property

        Private _GroupName As String
        Public Overridable Property GroupName() As String
            Get
                Return _GroupName
            End Get
            Set(ByVal Value As String)
                _GroupName = Value
            End Set
        End Property

        Private _Remarks As String
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal Value As String)
                _Remarks = Value
            End Set
        End Property

        Private _CreatedBy As System.Nullable(Of Integer)
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        Private _CreatedOn As System.Nullable(Of DateTime)
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

        Private _LastModifiedBy As System.Nullable(Of Integer)
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LastModifiedBy = Value
            End Set
        End Property

        Private _LastModifiedOn As System.Nullable(Of DateTime)
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property

#End Region


    End Class

End Namespace
