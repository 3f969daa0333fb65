Namespace Model

    ''' <summary>
    ''' Holds one b_DocumentLog row. The property names double as column names: BuildList reads
    ''' columns by these names, and ToListOfObjects and ToDataTable map through reflection on them.
    ''' </summary>
    Public Class b_DocumentLog
        Inherits AdEntity

#Region "Member Variables"
        ''' <summary>
        ''' Every field can be Nothing. In b_DocumentLogDalc, Insert stores Nothing as NULL, while
        ''' Update skips a Nothing column and writes NULL only for the MinValue marker.
        ''' </summary>
        Private _DocumentLogId As System.Nullable(Of Integer)
        Private _MovementDate As System.Nullable(Of Date)
        Private _Remarks As String
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of Date)
        ''' <summary>
        ''' The spelling LastModifedBy must match the column name, because ToListOfObjects looks up
        ''' row columns by property name.
        ''' </summary>
        Private _LastModifedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of Date)

#End Region
#Region "     Constructors      "
        ''' <summary>
        ''' Leaves every field Nothing. BuildList and ToListOfObjects start from this and fill only
        ''' the columns that are not DBNull.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Copies each argument into its field as given, in column order, with no checks.
        ''' </summary>
        Public Sub New(ByVal documentlogid As System.Nullable(Of Integer), ByVal movementdate As System.Nullable(Of Date), ByVal remarks As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))

            Me._DocumentLogId = documentlogid
            Me._MovementDate = movementdate
            Me._Remarks = remarks
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifedBy = lastmodifedby
            Me._LastModifiedOn = lastmodifiedon

        End Sub

#End Region

#Region "      Public properties        "

        ''' <summary>
        ''' Insert never sends this value; the database generates it. Update and Delete without
        ''' criteria use it as the row key.
        ''' </summary>
        Public Overridable Property DocumentLogId() As System.Nullable(Of Integer)
            Get
                Return _DocumentLogId
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _DocumentLogId = Value
            End Set
        End Property

        Public Overridable Property MovementDate() As System.Nullable(Of Date)
            Get
                Return _MovementDate
            End Get
            Set(ByVal Value As System.Nullable(Of Date))
                _MovementDate = Value
            End Set
        End Property

        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal Value As String)
                _Remarks = Value
            End Set
        End Property

        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        Public Overridable Property CreatedOn() As System.Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of Date))
                _CreatedOn = Value
            End Set
        End Property

        Public Overridable Property LastModifedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                _LastModifedBy = Value
            End Set
        End Property

        Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of Date))
                _LastModifiedOn = Value
            End Set
        End Property


#End Region

    End Class
End Namespace
