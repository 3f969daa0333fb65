' Holds one course-application decision record as a plain data object that derives from AdEntity,
' pairing its own key with the key of the application it belongs to, an effective date, free-text
' remarks and four audit values. Each of the eight fields is read and written through an
' Overridable property with no checks or side effects. Values are Nullable where the type allows,
' so an absent key or date stays distinguishable from zero or the minimum date.
Imports System


Namespace Model
    Public Class t_CourseAppDecision
        Inherits AdEntity

#Region " Private members "

        ''' <summary>
        ''' CourseApplicationId is stored only as a number; nothing here confirms that a matching
        ''' application exists.
        ''' </summary>
        Private _CourseAppDecisionId As System.Nullable(Of Int32)
        Private _CourseApplicationId As System.Nullable(Of Int32)
        Private _EffectiveDate As System.Nullable(Of DateTime)
        Private _Remarks As String
        Private _CreatedBy As System.Nullable(Of Int32)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Int32)
        Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region


#Region " Constructors "

        ''' <summary>
        ''' Leaves all eight fields at Nothing, so every HasValue check is False until assigned.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Arguments are positional; courseappdecisionid and courseapplicationid are both Int32?,
        ''' so passing them in swapped order compiles and silently stores each key in the other's
        ''' field.
        ''' </summary>
        Public Sub New(ByVal courseappdecisionid As System.Nullable(Of Int32), ByVal courseapplicationid As System.Nullable(Of Int32), ByVal effectivedate As System.Nullable(Of DateTime), ByVal remarks As String, ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of DateTime))

            _CourseAppDecisionId = courseappdecisionid
            _CourseApplicationId = courseapplicationid
            _EffectiveDate = effectivedate
            ' Remarks is stored as given, so Nothing and an empty string remain two different
            ' values.
            _Remarks = remarks
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon

        End Sub

#End Region

#Region " Public Properties "

        Public Overridable Property CourseAppDecisionId() As System.Nullable(Of Int32)
            Get
                Return _CourseAppDecisionId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _CourseAppDecisionId = value
            End Set
        End Property

        Public Overridable Property CourseApplicationId() As System.Nullable(Of Int32)
            Get
                Return _CourseApplicationId
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                _CourseApplicationId = value
            End Set
        End Property

        ''' <summary>
        ''' With no value set, EffectiveDate.HasValue is False; reading .Value at that point raises
        ''' an InvalidOperationException.
        ''' </summary>
        Public Overridable Property EffectiveDate() As System.Nullable(Of DateTime)
            Get
                Return _EffectiveDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _EffectiveDate = value
            End Set
        End Property

        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = value
            End Set
        End Property

        ''' <summary>
        ''' These audit properties are not filled in automatically; they keep whatever the
        ''' constructor or a caller last assigned.
        ''' </summary>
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


#End Region


    End Class
End Namespace
