' Holds one charge record for an account head, with its from/to date range and who created and
' last changed it and when; each value is a nullable field behind an overridable property that
' stores and returns it unchanged.
Namespace Model
Public Class x_ChargeForAverageMinimumBalanceHistory
#Region " Declarations "
        ''' <summary>
        ''' All nine fields are nullable, so Nothing means not set; callers must check HasValue
        ''' before reading .Value.
        ''' </summary>
        Private _ChargeForAverageMinimumBalanceHistoryId As Int32?
Private _AccountHeadId As Int32?
Private _Charge As Decimal?
Private _FromDate As Date?
Private _ToDate As Date?
Private _CreatedBy As Int32?
Private _CreatedOn As Date?
Private _LastModifiedBy As Int32?
Private _LastModifiedOn As Date?
#End Region

#Region " Constructors "
        ''' <summary>
        ''' Leaves every field Nothing; values are then filled one by one through the properties.
        ''' </summary>
        Public Sub New()
		End Sub

        ''' <summary>
        ''' Arguments map by position onto the fields; four are Int32? and four are Date?, so
        ''' swapping two of the same type, such as createdby and lastmodifiedby, still compiles.
        ''' </summary>
        Public Sub New(ByVal chargeforaverageminimumbalancehistoryid As Int32?, ByVal accountheadid As Int32?, ByVal charge As Decimal?, ByVal fromdate As Date?, ByVal todate As Date?, ByVal createdby As Int32?, ByVal createdon As Date?, ByVal lastmodifiedby As Int32?, ByVal lastmodifiedon As Date?)
		Me._ChargeForAverageMinimumBalanceHistoryId = chargeforaverageminimumbalancehistoryid
Me._AccountHeadId = accountheadid
Me._Charge = charge
Me._FromDate = fromdate
Me._ToDate = todate
Me._CreatedBy = createdby
Me._CreatedOn = createdon
Me._LastModifiedBy = lastmodifiedby
Me._LastModifiedOn = lastmodifiedon
End Sub
#End Region

#Region "Public Props "
				
		Public Overridable Property ChargeForAverageMinimumBalanceHistoryId() As Int32?
            Get
                Return _ChargeForAverageMinimumBalanceHistoryId
            End Get
            Set(ByVal value as Int32?)
                _ChargeForAverageMinimumBalanceHistoryId = value
            End Set
        End Property

Public Overridable Property AccountHeadId() As Int32?
            Get
                Return _AccountHeadId
            End Get
            Set(ByVal value as Int32?)
                _AccountHeadId = value
            End Set
        End Property

''' <summary>
''' No sign or range check is made, so a negative amount or Nothing is kept as given.
''' </summary>
Public Overridable Property Charge() As Decimal?
            Get
                Return _Charge
            End Get
            Set(ByVal value as Decimal?)
                _Charge = value
            End Set
        End Property

''' <summary>
''' FromDate and ToDate are set independently; nothing requires FromDate to fall on or before
''' ToDate, and either may be Nothing.
''' </summary>
Public Overridable Property FromDate() As Date?
            Get
                Return _FromDate
            End Get
            Set(ByVal value as Date?)
                _FromDate = value
            End Set
        End Property

Public Overridable Property ToDate() As Date?
            Get
                Return _ToDate
            End Get
            Set(ByVal value as Date?)
                _ToDate = value
            End Set
        End Property

Public Overridable Property CreatedBy() As Int32?
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value as Int32?)
                _CreatedBy = value
            End Set
        End Property

''' <summary>
''' Nothing here stamps the audit values, so CreatedOn, LastModifiedOn and their matching By ids
''' hold only what a caller assigns.
''' </summary>
Public Overridable Property CreatedOn() As Date?
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value as Date?)
                _CreatedOn = value
            End Set
        End Property

Public Overridable Property LastModifiedBy() As Int32?
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value as Int32?)
                _LastModifiedBy = value
            End Set
        End Property

''' <summary>
''' The full Date, time of day included, is kept as assigned.
''' </summary>
Public Overridable Property LastModifiedOn() As Date?
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value as Date?)
                _LastModifiedOn = value
            End Set
        End Property

#End Region

End Class
End Namespace
