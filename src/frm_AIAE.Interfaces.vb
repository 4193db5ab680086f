Imports ASToFra.Interfaces

Partial Public Class frm_AIAE
    Inherits Form
    Implements IReceiveObjectChanged
    Implements ITransmitObjectChanged
    Implements IReceiveEventLogMessage

End Class
