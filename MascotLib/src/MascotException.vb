''' <summary>
''' Carries task details with an error: MascotException adds a log level, task number, task label
''' and data file to the message, while MascotTaskException adds only the task ID. DaemonTaskTable
''' throws MascotTaskException when a task is missing, busy, or fails to update.
''' </summary>
Public Class MascotException
	Inherits Exception

	Private m_Category As MascotLog.eEventLevel
	Private m_iTask As Integer
	Private m_sTaskLabel As String
	Private m_sDataFile As String

	Public ReadOnly Property Category As MascotLog.eEventLevel
		Get
			Return m_Category
		End Get
	End Property

	Public ReadOnly Property Task As Integer
		Get
			Return m_iTask
		End Get
	End Property

	Public ReadOnly Property TaskLabel As String
		Get
			Return m_sTaskLabel
		End Get
	End Property

	Public ReadOnly Property DataFile As String
		Get
			Return m_sDataFile
		End Get
	End Property

	Public Sub New(Category As MascotLog.eEventLevel, iTask As Integer, sTaskLabel As String, sDataFile As String, ByVal sMessage As String)
		MyBase.New(sMessage)

		m_Category = Category
		m_iTask = iTask
		m_sTaskLabel = sTaskLabel
		m_sDataFile = sDataFile
	End Sub

End Class

Public Class MascotTaskException
	Inherits Exception

	Private m_iTaskID As Integer
	Public ReadOnly Property TaskID As Integer
		Get
			Return m_iTaskID
		End Get
	End Property

	Public Sub New(iTaskID As Integer, sMessage As String)
		MyBase.New(sMessage)
		m_iTaskID = iTaskID
	End Sub
End Class
