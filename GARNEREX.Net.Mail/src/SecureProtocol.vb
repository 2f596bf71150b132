''' <summary>How SMTP secures its connection. None and Auto both mean a plain connection.</summary>
Public Enum SecureProtocol
    None
    [Auto]
    Ssl
    Tls
End Enum
