''' <summary>
''' The registry value CommandLineMode (read by LoadPreferences into command_line_mode). With
''' AutoDetect a search goes to a local search server install through its cgi program when one is
''' found; any other value posts every search over HTTP.
''' </summary>
Public Enum daemonCommandLineMode
    AutoDetect = 1
End Enum
