Imports System.Runtime.Serialization
Imports System.Collections.Specialized
Imports System.ComponentModel

''' <summary>
''' Exception whose text normally comes from ResourceCenter.ReadErrorMessage(sysParams, errorCode).
''' It keeps its own message, inner exception, machine name, creation time and extra name/value
''' data, and carries all five across serialization.
''' </summary>
Public Class ACException
    Inherits ApplicationException

#Region "私有成员定义"
    Private m_message As String
    Private m_innerException As Exception
    Private m_machineName As String
    ''' <summary>
    ''' Set by the field initializer when the object is built, so it records when the error was
    ''' raised. The deserialization constructor replaces it with the stored value.
    ''' </summary>
    Private m_createdDateTime As DateTime = DateTime.Now
    ''' <summary>
    ''' Starts empty and the class never fills it; callers add entries through
    ''' AdditionalInformation, which returns this same instance.
    ''' </summary>
    Private m_additionalInformation As NameValueCollection = New NameValueCollection
#End Region

#Region "公共方法和函数"

    Public Sub New(ByVal errorMessage As String)
        InitializeEnvironmentInformation()
        m_message = errorMessage
    End Sub

    Public Sub New(ByVal sysParams As String(), ByVal errorCode As String)
        InitializeEnvironmentInformation()
        m_message = ResourceCenter.ReadErrorMessage(sysParams, errorCode)
    End Sub

    ''' <summary>
    ''' isPrefix chooses which side errorMessage goes on. Only errorMessage is trimmed and no
    ''' separator is added, so resource text "not found" with " Row 3 " and isPrefix True gives "Row
    ''' 3not found". Nothing is treated as empty.
    ''' </summary>
    Public Sub New(ByVal sysParams As String(), ByVal errorCode As String, ByVal errorMessage As String, ByVal isPrefix As Boolean)
        InitializeEnvironmentInformation()
        m_message = ResourceCenter.ReadErrorMessage(sysParams, errorCode)
        If errorMessage Is Nothing Then
            errorMessage = String.Empty
        End If
        If isPrefix Then
            m_message = errorMessage.Trim & m_message
        Else
            m_message = m_message & errorMessage.Trim
        End If
    End Sub

    ''' <summary>
    ''' Both extra strings are trimmed and either may be Nothing; e.g. prefix "A:", resource text
    ''' "B" and suffix " C" give "A:BC".
    ''' </summary>
    Public Sub New(ByVal sysParams As String(), ByVal errorCode As String, ByVal prefixErrorMessage As String, ByVal suffixErrorMessage As String)
        InitializeEnvironmentInformation()
        If prefixErrorMessage Is Nothing Then prefixErrorMessage = String.Empty
        If suffixErrorMessage Is Nothing Then suffixErrorMessage = String.Empty
        m_message = ResourceCenter.ReadErrorMessage(sysParams, errorCode)
        m_message = prefixErrorMessage.Trim & m_message & suffixErrorMessage.Trim
    End Sub

    Public Sub New(ByVal sysParams As String(), ByVal errorCode As String, ByVal innerException As Exception)
        ' The base gets Nothing as its message because Message is overridden to return m_message.
        ' Passing innerException here keeps the base InnerException equal to the shadowing
        ' property below.
        MyBase.New(Nothing, innerException)
        InitializeEnvironmentInformation()
        m_message = ResourceCenter.ReadErrorMessage(sysParams, errorCode)
        m_innerException = innerException
    End Sub

    Public Sub New(ByVal sysParams As String(), ByVal errorCode As String, ByVal errorMessage As String, ByVal isPrefix As Boolean, ByVal innerException As Exception)
        MyBase.New(Nothing, innerException)
        InitializeEnvironmentInformation()
        m_message = ResourceCenter.ReadErrorMessage(sysParams, errorCode)
        If errorMessage Is Nothing Then
            errorMessage = String.Empty
        End If
        If isPrefix Then
            m_message = errorMessage.Trim & m_message
        Else
            m_message = m_message & errorMessage.Trim
        End If
        m_innerException = innerException
    End Sub

    Public Sub New(ByVal sysParams As String(), ByVal errorCode As String, ByVal prefixErrorMessage As String, ByVal suffixErrorMessage As String, ByVal innerException As Exception)
        MyBase.New(Nothing, innerException)
        InitializeEnvironmentInformation()
        If prefixErrorMessage Is Nothing Then prefixErrorMessage = String.Empty
        If suffixErrorMessage Is Nothing Then suffixErrorMessage = String.Empty
        m_message = ResourceCenter.ReadErrorMessage(sysParams, errorCode)
        m_message = prefixErrorMessage.Trim & m_message & suffixErrorMessage.Trim
        m_innerException = innerException
    End Sub

    ''' <summary>
    ''' Reads back the five keys written by GetObjectData, so the key strings in both places must
    ''' match. InitializeEnvironmentInformation is not called, so MachineName stays that of the
    ''' machine where the exception was created.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
        m_message = info.GetString("m_message")
        m_innerException = info.GetValue("m_innerException", GetType(Exception))
        m_machineName = info.GetString("m_machineName")
        m_createdDateTime = info.GetValue("m_createdDateTime", GetType(DateTime))
        m_additionalInformation = info.GetValue("m_additionalInformation", GetType(NameValueCollection))
    End Sub


    <Description("传入infoArray必须严格匹配信息中置换位")> _
    Public Sub New(ByVal sysParams As String(), ByVal errorCode As String, ByVal ParamArray infoArray As Object())
        InitializeEnvironmentInformation()
        ' String.Format fills the resource text's placeholders from infoArray. A placeholder index
        ' past the end of infoArray makes String.Format throw FormatException.
        m_message = String.Format(ResourceCenter.ReadErrorMessage(sysParams, errorCode), infoArray)
    End Sub

    Public Sub New(ByVal sysParams As String(), ByVal errorCode As String, ByVal info As Object)
        InitializeEnvironmentInformation()
        ' Same as the ParamArray form, with one value that fills {0}.
        m_message = String.Format(ResourceCenter.ReadErrorMessage(sysParams, errorCode), info)
    End Sub

    Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' The five custom values are added before the base data, under the keys the
        ' deserialization constructor reads.
        info.AddValue("m_message", m_message, GetType(String))
        info.AddValue("m_innerException", m_innerException, GetType(Exception))
        info.AddValue("m_machineName", m_machineName, GetType(String))
        info.AddValue("m_createdDateTime", m_createdDateTime, GetType(DateTime))
        info.AddValue("m_additionalInformation", m_additionalInformation, GetType(NameValueCollection))
        MyBase.GetObjectData(info, context)
    End Sub
#End Region

#Region "公共属性"

    Public Overrides ReadOnly Property Message() As String
        Get
            Return m_message
        End Get
    End Property

    ''' <summary>
    ''' Shadows, not Overrides, so which property runs depends on the declared type of the
    ''' reference. It is Nothing for exceptions built without an inner exception; for those built
    ''' with one, the base property holds the same object.
    ''' </summary>
    Public Shadows ReadOnly Property InnerException() As Exception
        Get
            Return m_innerException
        End Get
    End Property

    Public ReadOnly Property MachineName() As String
        Get
            Return m_machineName
        End Get
    End Property

    Public ReadOnly Property CreatedDateTime() As DateTime
        Get
            Return m_createdDateTime
        End Get
    End Property

    Public ReadOnly Property AdditionalInformation() As NameValueCollection
        Get
            Return m_additionalInformation
        End Get
    End Property

#End Region

#Region "私有方法和函数"

    ''' <summary>
    ''' Called by every constructor except the deserialization one.
    ''' </summary>
    Private Sub InitializeEnvironmentInformation()
        m_machineName = Environment.MachineName
    End Sub

#End Region

End Class
