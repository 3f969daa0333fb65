#Region " Imports "

Imports System
Imports System.Data.SqlTypes

#End Region

Namespace Model

    ''' <summary>
    ''' Data object for one rp_BankSavingPercentage record. It has twelve properties, each backed by
    ''' a private field with a plain get and set, and this class holds no validation or mapping
    ''' logic.
    ''' </summary>
    Public Class rp_BankSavingPercentage


#Region "Constructors"

        ''' <summary>
        ''' Leaves every property Nothing, so an object can be filled one property at a time.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' The arguments follow the property order and are stored without checks; Nothing is
        ''' accepted for every one.
        ''' </summary>
        Public Sub New(ByVal percentid As System.Nullable(Of Int32), ByVal reportid As System.Nullable(Of Int32), ByVal reportitemcode As String, ByVal groupid As System.Nullable(Of Int32), ByVal groupcode As String, ByVal applicabledate As System.Nullable(Of DateTime), ByVal percentagetype As String, ByVal percentagevalue As System.Nullable(Of Int32), ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            _PercentId = percentid
            _ReportId = reportid
            _ReportItemCode = reportitemcode
            _GroupId = groupid
            _GroupCode = groupcode
            _ApplicableDate = applicabledate
            _PercentageType = percentagetype
            _PercentageValue = percentagevalue
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub
#End Region

#Region "Properties"

        ''' <summary>
        ''' Every numeric and date field is Nullable, so an unset value stays Nothing and is kept
        ''' apart from 0 or DateTime.MinValue.
        ''' </summary>
        Private _PercentId As System.Nullable(Of Int32)
        ''' <summary>
        ''' Overridable, so a subclass can replace the accessors; the same holds for every property
        ''' below.
        ''' </summary>
        Public Overridable Property PercentId() As System.Nullable(Of Int32)
            Get
                Return _PercentId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _PercentId = value
            End Set
        End Property

        Private _ReportId As System.Nullable(Of Int32)
        Public Overridable Property ReportId() As System.Nullable(Of Int32)
            Get
                Return _ReportId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _ReportId = value
            End Set
        End Property

        ''' <summary>
        ''' String fields use Nothing for "not set", as the Nullable fields do.
        ''' </summary>
        Private _ReportItemCode As String
        Public Overridable Property ReportItemCode() As String
            Get
                Return _ReportItemCode
            End Get
            Set(ByVal value As String)
                _ReportItemCode = value
            End Set
        End Property

        Private _GroupId As System.Nullable(Of Int32)
        Public Overridable Property GroupId() As System.Nullable(Of Int32)
            Get
                Return _GroupId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _GroupId = value
            End Set
        End Property

        Private _GroupCode As String
        Public Overridable Property GroupCode() As String
            Get
                Return _GroupCode
            End Get
            Set(ByVal value As String)
                _GroupCode = value
            End Set
        End Property

        Private _ApplicableDate As System.Nullable(Of DateTime)
        Public Overridable Property ApplicableDate() As System.Nullable(Of DateTime)
            Get
                Return _ApplicableDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _ApplicableDate = value
            End Set
        End Property

        Private _PercentageType As String
        Public Overridable Property PercentageType() As String
            Get
                Return _PercentageType
            End Get
            Set(ByVal value As String)
                _PercentageType = value
            End Set
        End Property

        ''' <summary>
        ''' Int32, so only whole numbers can be held; a fractional percentage cannot be stored here
        ''' without first rounding or scaling it.
        ''' </summary>
        Private _PercentageValue As System.Nullable(Of Int32)
        Public Overridable Property PercentageValue() As System.Nullable(Of Int32)
            Get
                Return _PercentageValue
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _PercentageValue = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy and LastModifiedBy are Int32 values; this class does not check that they refer
        ''' to anything.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Int32)
        Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedOn and LastModifiedOn are not filled in by this class; whoever builds the object
        ''' must supply them.
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of DateTime)
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        Private _LastModifiedBy As System.Nullable(Of Int32)
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _LastModifiedBy = value
            End Set
        End Property

        Private _LastModifiedOn As System.Nullable(Of DateTime)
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

End Namespace
