Imports System.Security.AccessControl

''' <summary>
''' The security descriptor of a Windows service, read and written by name through
''' NativeObjectSecurity (used by the engine's /install to let everyone start and stop it).
''' </summary>
Public Class ServiceProcessSecurity
    Inherits NativeObjectSecurity

    ''' <summary>
    ''' Name and sections are kept from construction so that save writes back to the same service
    ''' and the same parts of the descriptor that were read.
    ''' </summary>
    Private m_Name As String
    Private m_Sections As AccessControlSections

    Public Sub New(ByVal isContainer As Boolean, ByVal resourceType As ResourceType, ByVal name As String, ByVal includeSections As AccessControlSections)
        MyBase.New(isContainer, resourceType, name, includeSections)
        m_Name = name
        m_Sections = includeSections
    End Sub

    ''' <summary>
    ''' Persist writes the in-memory descriptor to the named service, so changes made through the
    ''' SDDL form take effect only after this call.
    ''' </summary>
    Public Sub save()
        Persist(m_Name, m_Sections)
    End Sub

    ''' <summary>
    ''' Service access masks are handled as plain Integer values.
    ''' </summary>
    Public Overrides ReadOnly Property AccessRightType As Type
        Get
            Return GetType(Integer)
        End Get
    End Property

    Public Overrides ReadOnly Property AccessRuleType As Type
        Get
            Return GetType(AccessRule)
        End Get
    End Property

    Public Overrides ReadOnly Property AuditRuleType As Type
        Get
            Return GetType(AuditRule)
        End Get
    End Property

    ''' <summary>
    ''' Throws on every call, so base-class methods that need to build rule objects from a mask fail
    ''' here. Descriptor changes go through the SDDL form and then save.
    ''' </summary>
    Public Overrides Function AccessRuleFactory(ByVal identityReference As System.Security.Principal.IdentityReference, ByVal accessMask As Integer, ByVal isInherited As Boolean, ByVal inheritanceFlags As InheritanceFlags, ByVal propagationFlags As PropagationFlags, ByVal type As AccessControlType) As AccessRule
        Throw New NotSupportedException("Service rules are set through SetSecurityDescriptorSddlForm")
    End Function

    Public Overrides Function AuditRuleFactory(ByVal identityReference As System.Security.Principal.IdentityReference, ByVal accessMask As Integer, ByVal isInherited As Boolean, ByVal inheritanceFlags As InheritanceFlags, ByVal propagationFlags As PropagationFlags, ByVal flags As AuditFlags) As AuditRule
        Throw New NotSupportedException("Service rules are set through SetSecurityDescriptorSddlForm")
    End Function
End Class
