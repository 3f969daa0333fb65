' Holds one row of figures keyed by statement, account and account-head identifiers plus an as-on
' date, with twenty Decimal amounts grouped by the name parts std/OD (or Std/Overdue) and Opening,
' First_HY and Second_HY. Every field is Nullable, so an instance can carry a partly filled row.
' The parameterless constructor leaves all twenty-four values as Nothing, while the second
' constructor fills them all at once in declaration order. Each Overridable property reads or
' writes its own backing field directly, with no validation, conversion or cross-field check, so
' callers must compute any totals themselves.
Namespace Model
Public Class x_StatementNo9
    ''' <summary>
    ''' The key fields are Nullable(Of Integer), so an unassigned record holds Nothing here rather
    ''' than 0. Test HasValue before reading .Value, which throws InvalidOperationException when the
    ''' value is empty.
    ''' </summary>
    Private _StatementNo9Id As System.Nullable(Of Integer)
    Private _AccountID As System.Nullable(Of Integer)
    Private _AccountHeadID As System.Nullable(Of Integer)
    ''' <summary>
    ''' AsOnDate keeps both the date and time parts of a DateTime, and nothing here truncates the
    ''' time, so two values that differ only in time compare as unequal.
    ''' </summary>
    Private _AsOnDate As System.Nullable(Of DateTime)
    ''' <summary>
    ''' The twenty Decimal fields from here on keep Nothing distinct from zero. VB lifts arithmetic
    ''' over Nullable, so a sum carries Nothing through: 100D + Nothing gives Nothing, not 100D. Use
    ''' GetValueOrDefault() where a missing figure should count as 0.
    ''' </summary>
    Private _Outstanding_Std As System.Nullable(Of Decimal)
    Private _Outstanding_Overdue As System.Nullable(Of Decimal)
    Private _Opening_Intt_receivable_Std As System.Nullable(Of Decimal)
    Private _Opening_Intt_receivable_OD As System.Nullable(Of Decimal)
    ''' <summary>
    ''' The Charged fields form a two-by-two grid (std/OD by First_HY/Second_HY). The Recovered and
    ''' Receivable groups below add an Opening column, giving six fields each.
    ''' </summary>
    Private _Intt_Charged_std_First_HY As System.Nullable(Of Decimal)
    Private _Intt_Charged_OD_First_HY As System.Nullable(Of Decimal)
    Private _Intt_Charged_std_Second_HY As System.Nullable(Of Decimal)
    Private _Intt_Charged_OD_Second_HY As System.Nullable(Of Decimal)
    Private _Intt_Recovered_std_Opening As System.Nullable(Of Decimal)
    Private _Intt_Recovered_OD_Opening As System.Nullable(Of Decimal)
    Private _Intt_Recovered_std_First_HY As System.Nullable(Of Decimal)
    Private _Intt_Recovered_OD_First_HY As System.Nullable(Of Decimal)
    Private _Intt_Recovered_std_Second_HY As System.Nullable(Of Decimal)
    Private _Intt_Recovered_OD_Second_HY As System.Nullable(Of Decimal)
    Private _Intt_Receivable_std_Opening As System.Nullable(Of Decimal)
    Private _Intt_Receivable_OD_Opening As System.Nullable(Of Decimal)
    Private _Intt_Receivable_std_First_HY As System.Nullable(Of Decimal)
    Private _Intt_Receivable_OD_First_HY As System.Nullable(Of Decimal)
    Private _Intt_Receivable_std_Second_HY As System.Nullable(Of Decimal)
    Private _Intt_Receivable_OD_Second_HY As System.Nullable(Of Decimal)
    ''' <summary>
    ''' Leaves every field at Nothing, so a caller or a binder that needs a parameterless
    ''' constructor can set the properties one by one.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' All twenty-four parameters are positional, and twenty of them share the Decimal? type, so
    ''' swapping two amounts compiles without complaint. Keep the argument order identical to the
    ''' field order when calling or changing this signature. Any argument may be Nothing.
    ''' </summary>
    Public Sub New(ByVal statementno9id As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal accountheadid As System.Nullable(Of Integer), ByVal asondate As System.Nullable(Of DateTime), ByVal outstanding_std As System.Nullable(Of Decimal), ByVal outstanding_overdue As System.Nullable(Of Decimal), ByVal opening_intt_receivable_std As System.Nullable(Of Decimal), ByVal opening_intt_receivable_od As System.Nullable(Of Decimal), ByVal intt_charged_std_first_hy As System.Nullable(Of Decimal), ByVal intt_charged_od_first_hy As System.Nullable(Of Decimal), ByVal intt_charged_std_second_hy As System.Nullable(Of Decimal), ByVal intt_charged_od_second_hy As System.Nullable(Of Decimal), ByVal intt_recovered_std_opening As System.Nullable(Of Decimal), ByVal intt_recovered_od_opening As System.Nullable(Of Decimal), ByVal intt_recovered_std_first_hy As System.Nullable(Of Decimal), ByVal intt_recovered_od_first_hy As System.Nullable(Of Decimal), ByVal intt_recovered_std_second_hy As System.Nullable(Of Decimal), ByVal intt_recovered_od_second_hy As System.Nullable(Of Decimal), ByVal intt_receivable_std_opening As System.Nullable(Of Decimal), ByVal intt_receivable_od_opening As System.Nullable(Of Decimal), ByVal intt_receivable_std_first_hy As System.Nullable(Of Decimal), ByVal intt_receivable_od_first_hy As System.Nullable(Of Decimal), ByVal intt_receivable_std_second_hy As System.Nullable(Of Decimal), ByVal intt_receivable_od_second_hy As System.Nullable(Of Decimal))
        ' Each assignment copies its argument into the matching field and does nothing else.
        ' Nothing is summed, rounded or checked for sign, so negative amounts are stored as given.
        Me._StatementNo9Id = statementno9id
        Me._AccountID = accountid
        Me._AccountHeadID = accountheadid
        Me._AsOnDate = asondate
        Me._Outstanding_Std = outstanding_std
        Me._Outstanding_Overdue = outstanding_overdue
        Me._Opening_Intt_receivable_Std = opening_intt_receivable_std
        Me._Opening_Intt_receivable_OD = opening_intt_receivable_od
        Me._Intt_Charged_std_First_HY = intt_charged_std_first_hy
        Me._Intt_Charged_OD_First_HY = intt_charged_od_first_hy
        Me._Intt_Charged_std_Second_HY = intt_charged_std_second_hy
        Me._Intt_Charged_OD_Second_HY = intt_charged_od_second_hy
        Me._Intt_Recovered_std_Opening = intt_recovered_std_opening
        Me._Intt_Recovered_OD_Opening = intt_recovered_od_opening
        Me._Intt_Recovered_std_First_HY = intt_recovered_std_first_hy
        Me._Intt_Recovered_OD_First_HY = intt_recovered_od_first_hy
        Me._Intt_Recovered_std_Second_HY = intt_recovered_std_second_hy
        Me._Intt_Recovered_OD_Second_HY = intt_recovered_od_second_hy
        Me._Intt_Receivable_std_Opening = intt_receivable_std_opening
        Me._Intt_Receivable_OD_Opening = intt_receivable_od_opening
        Me._Intt_Receivable_std_First_HY = intt_receivable_std_first_hy
        Me._Intt_Receivable_OD_First_HY = intt_receivable_od_first_hy
        Me._Intt_Receivable_std_Second_HY = intt_receivable_std_second_hy
        Me._Intt_Receivable_OD_Second_HY = intt_receivable_od_second_hy
    End Sub
    ''' <summary>
    ''' Each property from here on is Overridable, so a derived class may replace the getter or
    ''' setter. The constructor writes the fields directly rather than going through these setters,
    ''' so an override does not change what the constructor stores.
    ''' </summary>
    Public Overridable Property StatementNo9Id() As System.Nullable(Of Integer)
        Get
            Return Me._StatementNo9Id
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._StatementNo9Id = Value
        End Set
    End Property
    Public Overridable Property AccountID() As System.Nullable(Of Integer)
        Get
            Return Me._AccountID
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._AccountID = Value
        End Set
    End Property
    Public Overridable Property AccountHeadID() As System.Nullable(Of Integer)
        Get
            Return Me._AccountHeadID
        End Get
        Set(ByVal Value As System.Nullable(Of Integer))
            Me._AccountHeadID = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting AsOnDate to Nothing clears it, and no default such as the current date is filled in.
    ''' </summary>
    Public Overridable Property AsOnDate() As System.Nullable(Of DateTime)
        Get
            Return Me._AsOnDate
        End Get
        Set(ByVal Value As System.Nullable(Of DateTime))
            Me._AsOnDate = Value
        End Set
    End Property
    ''' <summary>
    ''' Outstanding_Std and Outstanding_Overdue are independent, and the class keeps no total of the
    ''' two. A caller adding 500D and 200D gets 700D, but 500D plus Nothing gives Nothing under
    ''' lifted addition.
    ''' </summary>
    Public Overridable Property Outstanding_Std() As System.Nullable(Of Decimal)
        Get
            Return Me._Outstanding_Std
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Outstanding_Std = Value
        End Set
    End Property
    Public Overridable Property Outstanding_Overdue() As System.Nullable(Of Decimal)
        Get
            Return Me._Outstanding_Overdue
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Outstanding_Overdue = Value
        End Set
    End Property
    ''' <summary>
    ''' Opening_Intt_receivable_Std and _OD are a separate pair from Intt_Receivable_std_Opening and
    ''' _OD_Opening further down. The class does not link them, so writing one leaves the other
    ''' unchanged.
    ''' </summary>
    Public Overridable Property Opening_Intt_receivable_Std() As System.Nullable(Of Decimal)
        Get
            Return Me._Opening_Intt_receivable_Std
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Opening_Intt_receivable_Std = Value
        End Set
    End Property
    Public Overridable Property Opening_Intt_receivable_OD() As System.Nullable(Of Decimal)
        Get
            Return Me._Opening_Intt_receivable_OD
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Opening_Intt_receivable_OD = Value
        End Set
    End Property
    Public Overridable Property Intt_Charged_std_First_HY() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Charged_std_First_HY
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Charged_std_First_HY = Value
        End Set
    End Property
    Public Overridable Property Intt_Charged_OD_First_HY() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Charged_OD_First_HY
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Charged_OD_First_HY = Value
        End Set
    End Property
    Public Overridable Property Intt_Charged_std_Second_HY() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Charged_std_Second_HY
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Charged_std_Second_HY = Value
        End Set
    End Property
    Public Overridable Property Intt_Charged_OD_Second_HY() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Charged_OD_Second_HY
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Charged_OD_Second_HY = Value
        End Set
    End Property
    ''' <summary>
    ''' The Opening, First_HY and Second_HY variants of Recovered are stored separately, with no
    ''' running total. Summing 10D, 20D and 30D for the std side gives 60D, but only if none of the
    ''' three is Nothing.
    ''' </summary>
    Public Overridable Property Intt_Recovered_std_Opening() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Recovered_std_Opening
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Recovered_std_Opening = Value
        End Set
    End Property
    Public Overridable Property Intt_Recovered_OD_Opening() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Recovered_OD_Opening
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Recovered_OD_Opening = Value
        End Set
    End Property
    Public Overridable Property Intt_Recovered_std_First_HY() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Recovered_std_First_HY
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Recovered_std_First_HY = Value
        End Set
    End Property
    Public Overridable Property Intt_Recovered_OD_First_HY() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Recovered_OD_First_HY
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Recovered_OD_First_HY = Value
        End Set
    End Property
    Public Overridable Property Intt_Recovered_std_Second_HY() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Recovered_std_Second_HY
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Recovered_std_Second_HY = Value
        End Set
    End Property
    Public Overridable Property Intt_Recovered_OD_Second_HY() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Recovered_OD_Second_HY
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Recovered_OD_Second_HY = Value
        End Set
    End Property
    ''' <summary>
    ''' The Receivable group has the same shape as Recovered. The class computes no Receivable value
    ''' from the Charged or Recovered figures; each one is only what the caller last set.
    ''' </summary>
    Public Overridable Property Intt_Receivable_std_Opening() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Receivable_std_Opening
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Receivable_std_Opening = Value
        End Set
    End Property
    Public Overridable Property Intt_Receivable_OD_Opening() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Receivable_OD_Opening
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Receivable_OD_Opening = Value
        End Set
    End Property
    Public Overridable Property Intt_Receivable_std_First_HY() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Receivable_std_First_HY
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Receivable_std_First_HY = Value
        End Set
    End Property
    Public Overridable Property Intt_Receivable_OD_First_HY() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Receivable_OD_First_HY
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Receivable_OD_First_HY = Value
        End Set
    End Property
    Public Overridable Property Intt_Receivable_std_Second_HY() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Receivable_std_Second_HY
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Receivable_std_Second_HY = Value
        End Set
    End Property
    ''' <summary>
    ''' To add a field, add it to the field list, to the full constructor's parameter list with its
    ''' assignment, and as a property like this one, keeping all three in the same positional order.
    ''' </summary>
    Public Overridable Property Intt_Receivable_OD_Second_HY() As System.Nullable(Of Decimal)
        Get
            Return Me._Intt_Receivable_OD_Second_HY
        End Get
        Set(ByVal Value As System.Nullable(Of Decimal))
            Me._Intt_Receivable_OD_Second_HY = Value
        End Set
    End Property
    
End Class
End Namespace
