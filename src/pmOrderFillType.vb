''' <summary>
''' Specifies algorithms used to determine when orders should fill
''' </summary>
Public Structure pmOrderFillType : Implements IEquatable(Of pmOrderFillType)

    Private Sub New(ByVal theType As Integer)
        m_Type = theType
    End Sub

    ''' <summary>
    ''' Maps a stored number back to its named fill type and is the inverse of Value, so
    ''' FromNumeric(x.Value) = x. Numbers outside 1 to 4 throw instead of yielding an unnamed type.
    ''' </summary>
    Public Shared Function FromNumeric(ByVal theValue As Integer) As pmOrderFillType
        Select Case theValue
            Case 1
                Return Legacy
            Case 2
                Return LegacyExceeds
            Case 3
                Return VolumeBased
            Case 4
                Return TradeBased
            Case Else
                Throw New ArgumentOutOfRangeException("theValue", "Value " & theValue)
        End Select
    End Function

    Public ReadOnly Property Value As Integer
        Get
            Return m_Type
        End Get
    End Property


    ''' <summary>
    ''' A default or uninitialised instance holds 0, which equals none of the four named fill types,
    ''' and FromNumeric rejects 0.
    ''' </summary>
    Private m_Type As Integer

    ''' <summary>
    ''' Uses the existing approach that mimics dealer fills
    ''' </summary>
    Public Shared Legacy As New pmOrderFillType(1)

    ''' <summary>
    ''' Uses the existing approach that mimics dealer fills
    ''' </summary>
    Public Shared LegacyExceeds As New pmOrderFillType(2)

    ''' <summary>
    ''' Fills based on volume and size
    ''' </summary>
    Public Shared VolumeBased As New pmOrderFillType(3)

    ''' <summary>
    ''' Fills only from actual trade data
    ''' </summary>
    Public Shared TradeBased As New pmOrderFillType(4)


#Region "Equality"
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If TypeOf obj Is pmOrderFillType Then
            Return Equals(CType(obj, pmOrderFillType))
        End If
        Return False
    End Function

    Public Overloads Function Equals(ByVal other As pmOrderFillType) As Boolean _
      Implements IEquatable(Of pmOrderFillType).Equals
        ' Two values are equal exactly when their stored numbers match.
        Return m_Type = other.m_Type
    End Function

    Public Shared Operator =(ByVal a As pmOrderFillType, ByVal b As pmOrderFillType) As Boolean
        Return a.Equals(b)
    End Operator
    Public Shared Operator <>(ByVal a As pmOrderFillType, ByVal b As pmOrderFillType) As Boolean
        Return Not a.Equals(b)
    End Operator
#End Region

End Structure
