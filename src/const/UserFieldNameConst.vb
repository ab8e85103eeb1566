' Names of per-user fields, such as CLmax, CLreached, assessed, answered, locked, the rating
' percentages, and the last-change date and user. The private constructor blocks instantiation.
Namespace [const]
Public NotInheritable Class UserFieldNameConst
    Public Const CL_MAX As String = "CLmax"
    Public Const ASSESSED As String = "assessed"
    Public Const NOT_CLEAR As String = "NotClear"
    Public Const NOT_RATEABLE As String = "NotRateable"
    Public Const NOT_APPLICABLE As String = "NotApplicable"
    Public Const RATING_PERCENT_PRACTICE As String = "ratingPercentPractice"
    Public Const ASSESSED_ORDER As String = "assessedOrder"
    Public Const ANSWERED As String = "answered"
    Public Const CL_REACHED As String = "CLreached"
    ''' <summary>
    ''' The value RatingPercentP is shorter than the constant name and differs in case from
    ''' ratingPercentPractice above, so match the literal, not the name.
    ''' </summary>
    Public Const RATING_PERCENT_PROCESS As String = "RatingPercentP"
    Public Const LOCKED As String = "locked"
    Public Const LAST_CHANGED_DATE As String = "LastChangedDate"
    Public Const LAST_CHANGED_USER As String = "LastChangedUser"

    Private Sub New()
        ' prevents being publicly instantiated
    End Sub
End Class
End Namespace
