' Substituto (stand-in) dos argumentos de evento do controle da biblioteca das placas: uma classe e
' um delegate por evento que os Form1 tratam, com os campos que os tratadores leem. Escrito a partir
' dos chamadores deste projeto; o controle fica em Axvoicerlib.vb.

Public Class _DvoicerlibEvents_OnAfterDialEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnAfterDialEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnAfterDialEvent)

Public Class _DvoicerlibEvents_OnAfterFlashEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnAfterFlashEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnAfterFlashEvent)

Public Class _DvoicerlibEvents_OnAnswerDetectedEvent
    Public port As Short
    Public answerType As Short

    Public Sub New(ByVal port As Short, ByVal answerType As Short)
        Me.port = port
        Me.answerType = answerType
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnAnswerDetectedEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnAnswerDetectedEvent)

Public Class _DvoicerlibEvents_OnAudioSignalDetectedEvent
    Public port As Short
    Public signalCode As Integer

    Public Sub New(ByVal port As Short, ByVal signalCode As Integer)
        Me.port = port
        Me.signalCode = signalCode
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnAudioSignalDetectedEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnAudioSignalDetectedEvent)

Public Class _DvoicerlibEvents_OnBusyDetectedEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnBusyDetectedEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnBusyDetectedEvent)

Public Class _DvoicerlibEvents_OnCallerIDEvent
    Public port As Short
    Public number As String

    Public Sub New(ByVal port As Short, ByVal number As String)
        Me.port = port
        Me.number = number
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnCallerIDEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnCallerIDEvent)

Public Class _DvoicerlibEvents_OnCallingEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnCallingEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnCallingEvent)

Public Class _DvoicerlibEvents_OnDialToneDetectedEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnDialToneDetectedEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnDialToneDetectedEvent)

Public Class _DvoicerlibEvents_OnDigitDetectedEvent
    Public port As Short
    Public digit As Integer

    Public Sub New(ByVal port As Short, ByVal digit As Integer)
        Me.port = port
        Me.digit = digit
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnDigitDetectedEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnDigitDetectedEvent)

Public Class _DvoicerlibEvents_OnDigitsReceivedEvent
    Public port As Short
    Public status As Short

    Public Sub New(ByVal port As Short, ByVal status As Short)
        Me.port = port
        Me.status = status
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnDigitsReceivedEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnDigitsReceivedEvent)

Public Class _DvoicerlibEvents_OnE1AlarmEvent
    Public card As Short
    Public e1Id As Short
    Public alarmCode As Integer
    Public alarmData As Integer

    Public Sub New(ByVal card As Short, ByVal e1Id As Short, ByVal alarmCode As Integer, ByVal alarmData As Integer)
        Me.card = card
        Me.e1Id = e1Id
        Me.alarmCode = alarmCode
        Me.alarmData = alarmData
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnE1AlarmEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnE1AlarmEvent)

Public Class _DvoicerlibEvents_OnErrorDetectedEvent
    Public card As Short
    Public errorCode As Integer

    Public Sub New(ByVal card As Short, ByVal errorCode As Integer)
        Me.card = card
        Me.errorCode = errorCode
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnErrorDetectedEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnErrorDetectedEvent)

Public Class _DvoicerlibEvents_OnFaxDetectedEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnFaxDetectedEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnFaxDetectedEvent)

Public Class _DvoicerlibEvents_OnFlashDetectedEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnFlashDetectedEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnFlashDetectedEvent)

Public Class _DvoicerlibEvents_OnGSMErrorEvent
    Public port As Short
    Public state As Short

    Public Sub New(ByVal port As Short, ByVal state As Short)
        Me.port = port
        Me.state = state
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnGSMErrorEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnGSMErrorEvent)

Public Class _DvoicerlibEvents_OnGSMMemoryEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnGSMMemoryEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnGSMMemoryEvent)

Public Class _DvoicerlibEvents_OnGSMMemoryFullEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnGSMMemoryFullEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnGSMMemoryFullEvent)

Public Class _DvoicerlibEvents_OnGSMMessageEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnGSMMessageEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnGSMMessageEvent)

Public Class _DvoicerlibEvents_OnGSMOtherCallEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnGSMOtherCallEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnGSMOtherCallEvent)

Public Class _DvoicerlibEvents_OnGSMReadyEvent
    Public port As Short
    Public state As Short

    Public Sub New(ByVal port As Short, ByVal state As Short)
        Me.port = port
        Me.state = state
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnGSMReadyEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnGSMReadyEvent)

Public Class _DvoicerlibEvents_OnGSMReturnOKEvent
    Public port As Short
    Public state As Short

    Public Sub New(ByVal port As Short, ByVal state As Short)
        Me.port = port
        Me.state = state
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnGSMReturnOKEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnGSMReturnOKEvent)

Public Class _DvoicerlibEvents_OnGSMSIMEvent
    Public port As Short
    Public state As Short

    Public Sub New(ByVal port As Short, ByVal state As Short)
        Me.port = port
        Me.state = state
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnGSMSIMEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnGSMSIMEvent)

Public Class _DvoicerlibEvents_OnGSMSMSConfirmationEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnGSMSMSConfirmationEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnGSMSMSConfirmationEvent)

Public Class _DvoicerlibEvents_OnGSMSMSReceivedEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnGSMSMSReceivedEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnGSMSMSReceivedEvent)

Public Class _DvoicerlibEvents_OnGSMSMSSentEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnGSMSMSSentEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnGSMSMSSentEvent)

Public Class _DvoicerlibEvents_OnGSMSignalQualityEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnGSMSignalQualityEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnGSMSignalQualityEvent)

Public Class _DvoicerlibEvents_OnGSMTimeoutEvent
    Public port As Short
    Public state As Short

    Public Sub New(ByVal port As Short, ByVal state As Short)
        Me.port = port
        Me.state = state
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnGSMTimeoutEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnGSMTimeoutEvent)

Public Class _DvoicerlibEvents_OnLineOffEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnLineOffEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnLineOffEvent)

Public Class _DvoicerlibEvents_OnLineReadyEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnLineReadyEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnLineReadyEvent)

Public Class _DvoicerlibEvents_OnPlayStartEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnPlayStartEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnPlayStartEvent)

Public Class _DvoicerlibEvents_OnPlayStopEvent
    Public port As Short
    Public stopStatus As Short

    Public Sub New(ByVal port As Short, ByVal stopStatus As Short)
        Me.port = port
        Me.stopStatus = stopStatus
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnPlayStopEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnPlayStopEvent)

Public Class _DvoicerlibEvents_OnRecordStartEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnRecordStartEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnRecordStartEvent)

Public Class _DvoicerlibEvents_OnRecordStopEvent
    Public port As Short
    Public stopStatus As Short

    Public Sub New(ByVal port As Short, ByVal stopStatus As Short)
        Me.port = port
        Me.stopStatus = stopStatus
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnRecordStopEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnRecordStopEvent)

Public Class _DvoicerlibEvents_OnRecordingEvent
    Public port As Short
    Public elapsedTime As Integer

    Public Sub New(ByVal port As Short, ByVal elapsedTime As Integer)
        Me.port = port
        Me.elapsedTime = elapsedTime
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnRecordingEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnRecordingEvent)

Public Class _DvoicerlibEvents_OnRingDetectedEvent
    Public port As Short

    Public Sub New(ByVal port As Short)
        Me.port = port
    End Sub
End Class

Public Delegate Sub _DvoicerlibEvents_OnRingDetectedEventHandler(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnRingDetectedEvent)
