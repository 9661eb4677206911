''' <summary>
''' Turns a creation date and a day count into a six-character unlock code, and turns the code back
''' into both values, using three fixed alphabets as position lookups. Generate_UnlockCode writes
''' the month, the day, three count digits and the year offset from 2011. Unclock_theCode reverses
''' each position. It rejects a count of zero, a future date, or a date more than iExpired days old,
''' and reports the error text through ErrMsg.
''' </summary>
Public Class clsUnlock
  Private Const strMth = "GHIJKLMNOPQRS"  ' used for reverse
  Private Const strDay = "KLMNOPQRSTUVWXYZ123456ABCDEFGHIJ" ' used for reverse
  Private Const strYr = "ZBAGHJKYLM0987654321" '  used for reverse
  Private _ErrMsg As String = ""

  Private iExpired As Short = 3   'number of days after reported.

  Public ReadOnly Property ErrMsg() As String
    Get
      Return _ErrMsg
    End Get
  End Property


  Public Function Unclock_theCode(ByVal strCode As String, ByRef iAdditional As Integer) As Boolean
    ''*  returns False if code is invalid.
    ''*  returns Number of days to add for the unlocking of these functions.
    iAdditional = 0
    _ErrMsg = ""
    Try

      Dim s As String = strCode.Substring(0, 1)
      Dim d As String = strCode.Substring(1, 1)
      Dim y As String = strCode.Substring(2, 3)
      Dim a As String = Right(strCode, 1)
      Dim sAdd As String = ""
      Dim iCreatedDate As Date
      Dim iAdd As Short = 0
      Dim iMonth As Short
      Dim iDay As Short
      Dim iYr As Integer

      ' Each character's position in strYr becomes one decimal digit, so positions 0, 1 and 5 give
      ' "015", which is 15.
      For iIdx As Integer = 0 To 2
        sAdd = sAdd & strYr.IndexOf(y.Substring(iIdx, 1))
      Next
      iAdd = Convert.ToInt16(sAdd)
      If iAdd < 1 Then Err.Raise(404, , "Invalid Unlock Code. ZERO additional rights.")

      ' Positions count down from December: position 0 gives month 12 and position 11 gives month
      ' 1; the day works the same way from 31.
      iMonth = (-1 * strMth.IndexOf(s)) + 12
      iDay = (-1 * strDay.IndexOf(d)) + 31
      iYr = strYr.IndexOf(a) + 2011
      ' An impossible date such as day 31 in a 30-day month throws, and the Catch turns it into a
      ' False result.
      iCreatedDate = Convert.ToDateTime("" & iYr & "-" & iMonth & "-" & iDay)
      If iCreatedDate > Date.Today Then Err.Raise(404, , "Invalid Unlock Code.")
      If iCreatedDate.AddDays(iExpired) < Date.Today Then Err.Raise(404, , "Unlock Code is expired. Please input another code.")

      iAdditional = iAdd
      Return True
    Catch ex As Exception
      _ErrMsg = ex.Message
      Return False
    End Try
  End Function


  Public Function Generate_UnlockCode(ByVal dtCreate As Date, ByVal iAdd As Integer, ByRef strCode As String) As Boolean
    strCode = ""
    _ErrMsg = ""
    Try
      Dim s As String
      Dim y As Integer = dtCreate.Year
      Dim d As String
      Dim a As String
      Dim m As String
      Dim sAdd As String

      If y < 2011 Then
        Err.Raise(402, , "Should be greater or equal than 2011.")
      ElseIf y > 2030 Then
        Err.Raise(402, , "Should be less than 2031.")
      End If

      y -= 2011

      m = strMth.Substring(12 - dtCreate.Month, 1)
      d = strDay.Substring(31 - dtCreate.Day, 1)
      a = strYr.Substring(y, 1)

      ' Zero-padding then keeping the last three characters turns 7 into "007"; a count above 999
      ' keeps only its last three digits.
      sAdd = "00" & iAdd
      s = ""
      sAdd = Right(sAdd, 3)
      For iIdx As Integer = 0 To 2
        ' Each digit 0–9 selects the character at that position in strYr, which is the mapping the
        ' decoder reverses.
        s = s & strYr.Substring(Convert.ToInt32(sAdd.Substring(iIdx, 1)), 1)
      Next
      strCode = m & d & s & a

    Catch ex As Exception
      _ErrMsg = ex.Message
      Return False
    End Try
    Return True
  End Function

End Class
