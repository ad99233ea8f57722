''' <summary>
''' Plain data holders for one outgoing email: an envelope with a sender bounce address, a
''' recipient, a subject and a body, plus two arrays that hang further objects off it, name/data
''' pairs in Params and named attachments in AttachmentFiles. The classes hold no logic, and each
''' property reads and writes only its own backing field.
''' </summary>
Public Class Email_env
    ''' <summary>
    ''' String fields start as "" so a reader gets an empty string, not Nothing, until a value is
    ''' set; every string field in these three classes works this way.
    ''' </summary>
    Private m_SenderBounceAddress As String = ""
    Property SenderBounceAddress() As String
        Get
            Return m_SenderBounceAddress
        End Get
        Set(ByVal Value As String)
            m_SenderBounceAddress = Value
        End Set
    End Property

    Private m_toAddress As String = ""
    Property toAddress() As String
        Get
            Return m_toAddress
        End Get
        Set(ByVal Value As String)
            m_toAddress = Value
        End Set
    End Property

    Private m_subject As String = ""
    Property subject() As String
        Get
            Return m_subject
        End Get
        Set(ByVal Value As String)
            m_subject = Value
        End Set
    End Property


    Private m_body As String = ""
    Property body() As String
        Get
            Return m_body
        End Get
        Set(ByVal Value As String)
            m_body = Value
        End Set
    End Property

    ''' <summary>
    ''' The Params backing array has no initializer, so it is Nothing until assigned, and code that
    ''' loops over Params has to test for that first.
    ''' </summary>
    Private m_addedLines() As Email_env_params
    ''' <summary>
    ''' Params is backed by m_addedLines, and the getter returns the array itself, so changing an
    ''' element through it changes this envelope.
    ''' </summary>
    Property Params() As Email_env_params()
        Get
            Return m_addedLines
        End Get
        Set(ByVal Value As Email_env_params())
            m_addedLines = Value
        End Set
    End Property

    ''' <summary>
    ''' Like Params, AttachmentFiles is Nothing until it is assigned.
    ''' </summary>
    Private m_AttachmentFiles() As AttachmentFile
    Property AttachmentFiles() As AttachmentFile()
        Get
            Return m_AttachmentFiles
        End Get
        Set(ByVal Value As AttachmentFile())
            m_AttachmentFiles = Value
        End Set
    End Property
End Class

Public Class AttachmentFile

    Private m_FileName As String = ""
    Property FileName() As String
        Get
            Return m_FileName
        End Get
        Set(ByVal Value As String)
            m_FileName = Value
        End Set
    End Property


    ''' <summary>
    ''' FileData holds the file content as a String rather than bytes, so binary content has to be
    ''' in text form when it is set.
    ''' </summary>
    Private m_FileData As String = ""
    Property FileData() As String
        Get
            Return m_FileData
        End Get
        Set(ByVal Value As String)
            m_FileData = Value
        End Set
    End Property


End Class

''' <summary>
''' Name/data pair stored in the Params array of Email_env.
''' </summary>
Public Class Email_env_params
    Private m_ParamName As String = ""
    Property ParamName() As String
        Get
            Return m_ParamName
        End Get
        Set(ByVal Value As String)
            m_ParamName = Value
        End Set
    End Property

    Private m_ParamData As String = ""
    Property ParamData() As String
        Get
            Return m_ParamData
        End Get
        Set(ByVal Value As String)
            m_ParamData = Value
        End Set
    End Property

End Class
