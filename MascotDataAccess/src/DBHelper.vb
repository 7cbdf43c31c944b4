''' <summary>
''' Maps database field values to typed results: DBNull becomes Nothing, giving an empty String or
''' Nullable, and other values go through ToString or the matching Convert call, which throws when
''' conversion fails.
''' </summary>
Public Class DBHelper
 Public Shared Function GetFieldString(ByVal o As Object) As String
  If IsDBNull(o) Then
   Return Nothing
  Else
   ' A Nothing argument is not DBNull, so this line throws on it, whereas the Convert calls below
   ' turn Nothing into zero or False.
   Return o.ToString
  End If
 End Function

 Public Shared Function GetFieldShort(ByVal o As Object) As Short?
  If IsDBNull(o) Then
   Return Nothing
  Else
   Return Convert.ToInt16(o)
  End If
 End Function

 Public Shared Function GetFieldBoolean(ByVal o As Object) As Boolean?
  If IsDBNull(o) Then
   Return Nothing
  Else
   Return Convert.ToBoolean(o)
  End If
 End Function

 Public Shared Function GetFieldInteger(ByVal o As Object) As Integer?
  If IsDBNull(o) Then
   Return Nothing
  Else
   Return Convert.ToInt32(o)
  End If
 End Function

 Public Shared Function GetFieldDate(ByVal o As Object) As Date?
  If IsDBNull(o) Then
   Return Nothing
  Else
   Return Convert.ToDateTime(o)
  End If
 End Function

 Public Shared Function GetFieldSingle(ByVal o As Object) As Single?
  If IsDBNull(o) Then
   Return Nothing
  Else
   Return Convert.ToSingle(o)
  End If
 End Function
End Class
