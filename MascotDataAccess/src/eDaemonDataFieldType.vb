''' <summary>
''' Kinds of value a daemon data field can hold.
''' </summary>
Public Enum eDaemonDataFieldType
  eInteger
  eBoolean
  eString
  eDate
  eShort
  eSingle
End Enum
