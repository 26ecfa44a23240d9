/*
 * Declares the handler signatures for the board events that Axvoicerlib republishes; each takes
 * the raising object and one event-argument instance. Axvoicerlib declares one public event of
 * each type and passes itself as sender in every case, so a handler can cast sender to Axvoicerlib
 * and call the board while handling the event.
 */
namespace AxvoicerlibLib
{
    /// <summary>
    /// Each delegate here pairs with an event-argument class of the same name minus "Handler";
    /// renaming either side breaks every handler that subscribes to that event.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnErrorNodeConfigEventHandler(object sender, _DvoicerlibEvents_OnErrorNodeConfigEvent e);

    /// <summary>
    /// Fax, flash and similar single-value events get arguments built from the port number alone,
    /// so handlers learn only which port the event concerns.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnFaxDetectedEventHandler(object sender, _DvoicerlibEvents_OnFaxDetectedEvent e);

    public delegate void _DvoicerlibEvents_OnFlashDetectedEventHandler(object sender, _DvoicerlibEvents_OnFlashDetectedEvent e);

    /// <summary>
    /// GSM error, message, ready, return-OK, SIM and timeout arguments are each built from a port
    /// and a state value, in that order.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnGSMErrorEventHandler(object sender, _DvoicerlibEvents_OnGSMErrorEvent e);

    public delegate void _DvoicerlibEvents_OnGSMMemoryEventHandler(object sender, _DvoicerlibEvents_OnGSMMemoryEvent e);

    public delegate void _DvoicerlibEvents_OnGSMMemoryFullEventHandler(object sender, _DvoicerlibEvents_OnGSMMemoryFullEvent e);

    public delegate void _DvoicerlibEvents_OnGSMMessageEventHandler(object sender, _DvoicerlibEvents_OnGSMMessageEvent e);

    public delegate void _DvoicerlibEvents_OnGSMOtherCallEventHandler(object sender, _DvoicerlibEvents_OnGSMOtherCallEvent e);

    public delegate void _DvoicerlibEvents_OnGSMReadyEventHandler(object sender, _DvoicerlibEvents_OnGSMReadyEvent e);

    public delegate void _DvoicerlibEvents_OnGSMReturnOKEventHandler(object sender, _DvoicerlibEvents_OnGSMReturnOKEvent e);

    public delegate void _DvoicerlibEvents_OnGSMSIMEventHandler(object sender, _DvoicerlibEvents_OnGSMSIMEvent e);

    public delegate void _DvoicerlibEvents_OnGSMSMSConfirmationEventHandler(object sender, _DvoicerlibEvents_OnGSMSMSConfirmationEvent e);

    /// <summary>
    /// SMS received, sent and confirmation arguments are built from the port alone, so any message
    /// content has to come from a separate call on the control.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnGSMSMSReceivedEventHandler(object sender, _DvoicerlibEvents_OnGSMSMSReceivedEvent e);

    public delegate void _DvoicerlibEvents_OnGSMSMSSentEventHandler(object sender, _DvoicerlibEvents_OnGSMSMSSentEvent e);

    public delegate void _DvoicerlibEvents_OnGSMSignalQualityEventHandler(object sender, _DvoicerlibEvents_OnGSMSignalQualityEvent e);

    public delegate void _DvoicerlibEvents_OnGSMTimeoutEventHandler(object sender, _DvoicerlibEvents_OnGSMTimeoutEvent e);

    public delegate void _DvoicerlibEvents_OnGSMUSSDReceivedEventHandler(object sender, _DvoicerlibEvents_OnGSMUSSDReceivedEvent e);

    /// <summary>
    /// ISDN error arguments are built from card, span and error code; there is no port number in
    /// them.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnISDNErrorEventHandler(object sender, _DvoicerlibEvents_OnISDNErrorEvent e);

    /// <summary>
    /// Info-received arguments combine a card with an info code and info data, again with no port.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnInfoReceivedEventHandler(object sender, _DvoicerlibEvents_OnInfoReceivedEvent e);

    public delegate void _DvoicerlibEvents_OnLineOffEventHandler(object sender, _DvoicerlibEvents_OnLineOffEvent e);

    public delegate void _DvoicerlibEvents_OnLineReadyEventHandler(object sender, _DvoicerlibEvents_OnLineReadyEvent e);

    /// <summary>
    /// Logger arguments pair the port with a loggerStatus value passed through unchanged.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnLoggerEventEventHandler(object sender, _DvoicerlibEvents_OnLoggerEventEvent e);

    public delegate void _DvoicerlibEvents_OnMailBoxDetectedEventHandler(object sender, _DvoicerlibEvents_OnMailBoxDetectedEvent e);

    /// <summary>
    /// Menu and prompt arguments are each built from three values: port, the menu or prompt, and an
    /// option.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnMenuEventHandler(object sender, _DvoicerlibEvents_OnMenuEvent e);

    public delegate void _DvoicerlibEvents_OnNameIDEventHandler(object sender, _DvoicerlibEvents_OnNameIDEvent e);

    public delegate void _DvoicerlibEvents_OnPlayStartEventHandler(object sender, _DvoicerlibEvents_OnPlayStartEvent e);

    /// <summary>
    /// Play-stop and record-stop arguments both pair the port with a stopStatus value, while the
    /// matching start events carry only the port.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnPlayStopEventHandler(object sender, _DvoicerlibEvents_OnPlayStopEvent e);

    public delegate void _DvoicerlibEvents_OnPromptEventHandler(object sender, _DvoicerlibEvents_OnPromptEvent e);

    /// <summary>
    /// R2 arguments pair the port with the received signal value.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnR2ReceivedEventHandler(object sender, _DvoicerlibEvents_OnR2ReceivedEvent e);

    /// <summary>
    /// Recording arguments pair the port with an elapsedTime value, forwarded exactly as the board
    /// reports it.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnRecordingEventHandler(object sender, _DvoicerlibEvents_OnRecordingEvent e);

    public delegate void _DvoicerlibEvents_OnRecordStartEventHandler(object sender, _DvoicerlibEvents_OnRecordStartEvent e);

    public delegate void _DvoicerlibEvents_OnRecordStopEventHandler(object sender, _DvoicerlibEvents_OnRecordStopEvent e);

    public delegate void _DvoicerlibEvents_OnReverseChargingEventHandler(object sender, _DvoicerlibEvents_OnReverseChargingEvent e);

    public delegate void _DvoicerlibEvents_OnRingDetectedEventHandler(object sender, _DvoicerlibEvents_OnRingDetectedEvent e);

    public delegate void _DvoicerlibEvents_OnSilenceDetectedEventHandler(object sender, _DvoicerlibEvents_OnSilenceDetectedEvent e);

    public delegate void _DvoicerlibEvents_OnTextEventHandler(object sender, _DvoicerlibEvents_OnTextEvent e);

    public delegate void _DvoicerlibEvents_OnAfterDialEventHandler(object sender, _DvoicerlibEvents_OnAfterDialEvent e);

    public delegate void _DvoicerlibEvents_OnAfterFlashEventHandler(object sender, _DvoicerlibEvents_OnAfterFlashEvent e);

    public delegate void _DvoicerlibEvents_OnAfterHangUpEventHandler(object sender, _DvoicerlibEvents_OnAfterHangUpEvent e);

    public delegate void _DvoicerlibEvents_OnAfterMakeCallEventHandler(object sender, _DvoicerlibEvents_OnAfterMakeCallEvent e);

    public delegate void _DvoicerlibEvents_OnAfterPickupEventHandler(object sender, _DvoicerlibEvents_OnAfterPickupEvent e);

    /// <summary>
    /// Answer-detected arguments pair the port with an answerType value.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnAnswerDetectedEventHandler(object sender, _DvoicerlibEvents_OnAnswerDetectedEvent e);

    public delegate void _DvoicerlibEvents_OnAudioSignalDetectedEventHandler(object sender, _DvoicerlibEvents_OnAudioSignalDetectedEvent e);

    public delegate void _DvoicerlibEvents_OnBusyDetectedEventHandler(object sender, _DvoicerlibEvents_OnBusyDetectedEvent e);

    public delegate void _DvoicerlibEvents_OnCallProgressTimeoutEventHandler(object sender, _DvoicerlibEvents_OnCallProgressTimeoutEvent e);

    public delegate void _DvoicerlibEvents_OnCallStateChangeEventHandler(object sender, _DvoicerlibEvents_OnCallStateChangeEvent e);

    /// <summary>
    /// Caller-ID arguments pair the port with a number value, passed through as received.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnCallerIDEventHandler(object sender, _DvoicerlibEvents_OnCallerIDEvent e);

    public delegate void _DvoicerlibEvents_OnCallingEventHandler(object sender, _DvoicerlibEvents_OnCallingEvent e);

    /// <summary>
    /// Channel arguments carry two ports, old then new, rather than the single port most events
    /// use.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnChannelEventHandler(object sender, _DvoicerlibEvents_OnChannelEvent e);

    public delegate void _DvoicerlibEvents_OnDialToneDetectedEventHandler(object sender, _DvoicerlibEvents_OnDialToneDetectedEvent e);

    /// <summary>
    /// Digit-detected arguments pair the port with a single digit, while digits-received arguments
    /// pair it with a status instead.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnDigitDetectedEventHandler(object sender, _DvoicerlibEvents_OnDigitDetectedEvent e);

    public delegate void _DvoicerlibEvents_OnDigitsReceivedEventHandler(object sender, _DvoicerlibEvents_OnDigitsReceivedEvent e);

    /// <summary>
    /// E1 alarm arguments are built from card, e1Id, alarm code and alarm data, in that order.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnE1AlarmEventHandler(object sender, _DvoicerlibEvents_OnE1AlarmEvent e);

    /// <summary>
    /// Framer-response arguments use card, e1Id and a response value; like alarms, they identify no
    /// port.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnE1FramerResponseEventHandler(object sender, _DvoicerlibEvents_OnE1FramerResponseEvent e);

    public delegate void _DvoicerlibEvents_OnE1GroupBEventHandler(object sender, _DvoicerlibEvents_OnE1GroupBEvent e);

    /// <summary>
    /// E1 state-change arguments pair a port with a state, in the same shape as call state changes.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnE1StateChangeEventHandler(object sender, _DvoicerlibEvents_OnE1StateChangeEvent e);

    /// <summary>
    /// Error-detected arguments are built from a card and an error code, with no port or span.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnErrorDetectedEventHandler(object sender, _DvoicerlibEvents_OnErrorDetectedEvent e);
}
