''' <summary>
''' Value-type set of weekday flags plus a monthly flag, with two derived read-only views. Because
''' it is a structure, it is copied on every assignment, so a copy returned by a property must be
''' changed and then assigned back.
''' </summary>
<Serializable()> _
Public Structure OutlookDays
    Public Sunday As Boolean
    Public Monday As Boolean
    Public Tuesday As Boolean
    Public Wednesday As Boolean
    Public Thursday As Boolean
    Public Friday As Boolean
    Public Saturday As Boolean
    Public MonthlyByDay As Boolean

    Public ReadOnly Property IsNullOfDays() As Boolean
        Get
            ' True only when all eight flags are False, MonthlyByDay included; a
            ' default-constructed value returns True.
            Return Not (Sunday Or Monday Or Tuesday Or Wednesday Or Thursday Or Friday Or Saturday Or MonthlyByDay)
        End Get
    End Property

    Public ReadOnly Property ByDays() As String
        Get
            ' Appends two-letter codes in fixed Sunday-to-Saturday order, ignores MonthlyByDay,
            ' and trims the last comma. Monday and Friday give "MO,FR"; no days give an empty
            ' string.
            Dim result = String.Empty
            If Sunday Then
                result += "SU,"
            End If
            If Monday Then
                result += "MO,"
            End If
            If Tuesday Then
                result += "TU,"
            End If
            If Wednesday Then
                result += "WE,"
            End If
            If Thursday Then
                result += "TH,"
            End If
            If Friday Then
                result += "FR,"
            End If
            If Saturday Then
                result += "SA,"
            End If
            Return result.TrimEnd(",")
        End Get
    End Property
End Structure
