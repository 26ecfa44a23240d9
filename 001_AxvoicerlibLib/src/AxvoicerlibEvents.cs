/*
 * Holds the arguments of device events, one plain class per event, each as public fields. Every
 * class has a single constructor that copies its arguments, in declaration order, into fields of
 * the same name and type. Nothing is checked, converted or defaulted along the way. Each class's
 * fields match, in order and type, the parameters of the same-named method on
 * _DvoicerlibEvents_SinkHelper. No class shares state with another, so each instance is
 * independent and stays writable after construction.
 */
namespace AxvoicerlibLib
{
    /// <summary>
    /// Carries only the port number, copied unchanged by the constructor. Zero and negative values
    /// are stored as given because nothing range-checks them.
    /// </summary>
    public class _DvoicerlibEvents_OnFlashDetectedEvent
    {
        public short port;

        public _DvoicerlibEvents_OnFlashDetectedEvent(short port)
        {
            this.port = port;
        }
    }

    /// <summary>
    /// Both fields are shorts, so callers must pass port first and state second. Swapping them
    /// compiles and silently stores each value in the other field.
    /// </summary>
    public class _DvoicerlibEvents_OnGSMTimeoutEvent
    {
        public short port;
        public short state;

        public _DvoicerlibEvents_OnGSMTimeoutEvent(short port, short state)
        {
            this.port = port;
            this.state = state;
        }
    }

    /// <summary>
    /// Field order mirrors the sink helper's OnGSMMessage parameters: port first, state second.
    /// </summary>
    public class _DvoicerlibEvents_OnGSMMessageEvent
    {
        public short port;
        public short state;

        public _DvoicerlibEvents_OnGSMMessageEvent(short port, short state)
        {
            this.port = port;
            this.state = state;
        }
    }

    /// <summary>
    /// Holds only the port. No message text or status is part of this object.
    /// </summary>
    public class _DvoicerlibEvents_OnGSMSMSSentEvent
    {
        public short port;

        public _DvoicerlibEvents_OnGSMSMSSentEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnGSMErrorEvent
    {
        public short port;
        public short state;

        public _DvoicerlibEvents_OnGSMErrorEvent(short port, short state)
        {
            this.port = port;
            this.state = state;
        }
    }

    /// <summary>
    /// As with the sent-message class, only a port is stored. The received content itself is not
    /// carried here.
    /// </summary>
    public class _DvoicerlibEvents_OnGSMSMSReceivedEvent
    {
        public short port;

        public _DvoicerlibEvents_OnGSMSMSReceivedEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnGSMReadyEvent
    {
        public short port;
        public short state;

        public _DvoicerlibEvents_OnGSMReadyEvent(short port, short state)
        {
            this.port = port;
            this.state = state;
        }
    }

    /// <summary>
    /// Carries no quality figure, only the port.
    /// </summary>
    public class _DvoicerlibEvents_OnGSMSignalQualityEvent
    {
        public short port;

        public _DvoicerlibEvents_OnGSMSignalQualityEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnGSMReturnOKEvent
    {
        public short port;
        public short state;

        public _DvoicerlibEvents_OnGSMReturnOKEvent(short port, short state)
        {
            this.port = port;
            this.state = state;
        }
    }

    public class _DvoicerlibEvents_OnGSMOtherCallEvent
    {
        public short port;

        public _DvoicerlibEvents_OnGSMOtherCallEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnGSMMemoryEvent
    {
        public short port;

        public _DvoicerlibEvents_OnGSMMemoryEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnGSMMemoryFullEvent
    {
        public short port;

        public _DvoicerlibEvents_OnGSMMemoryFullEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnCallProgressTimeoutEvent
    {
        public short port;

        public _DvoicerlibEvents_OnCallProgressTimeoutEvent(short port)
        {
            this.port = port;
        }
    }

    /// <summary>
    /// Uses a field named status rather than state. Code that handles several of these
    /// port-plus-value classes has to read this differently named field here.
    /// </summary>
    public class _DvoicerlibEvents_OnMailBoxDetectedEvent
    {
        public short port;
        public short status;

        public _DvoicerlibEvents_OnMailBoxDetectedEvent(short port, short status)
        {
            this.port = port;
            this.status = status;
        }
    }

    public class _DvoicerlibEvents_OnGSMSIMEvent
    {
        public short port;
        public short state;

        public _DvoicerlibEvents_OnGSMSIMEvent(short port, short state)
        {
            this.port = port;
            this.state = state;
        }
    }

    public class _DvoicerlibEvents_OnGSMSMSConfirmationEvent
    {
        public short port;

        public _DvoicerlibEvents_OnGSMSMSConfirmationEvent(short port)
        {
            this.port = port;
        }
    }

    /// <summary>
    /// The only class with two port fields and no plain port field. Example: new
    /// _DvoicerlibEvents_OnChannelEvent(2, 7) gives oldPort 2 and newPort 7. Passing them the other
    /// way round compiles and reverses the meaning.
    /// </summary>
    public class _DvoicerlibEvents_OnChannelEvent
    {
        public short oldPort;
        public short newPort;

        public _DvoicerlibEvents_OnChannelEvent(short oldPort, short newPort)
        {
            this.oldPort = oldPort;
            this.newPort = newPort;
        }
    }

    /// <summary>
    /// The name string is stored by reference exactly as passed. A null or empty string stays null
    /// or empty, and nothing trims or copies it.
    /// </summary>
    public class _DvoicerlibEvents_OnNameIDEvent
    {
        public short port;
        public string name;

        public _DvoicerlibEvents_OnNameIDEvent(short port, string name)
        {
            this.port = port;
            this.name = name;
        }
    }

    public class _DvoicerlibEvents_OnTextEvent
    {
        public short port;

        public _DvoicerlibEvents_OnTextEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnReverseChargingEvent
    {
        public short port;

        public _DvoicerlibEvents_OnReverseChargingEvent(short port)
        {
            this.port = port;
        }
    }

    /// <summary>
    /// Keyed by card and span, with no port field. Code that routes events by port has no port to
    /// route this one by.
    /// </summary>
    public class _DvoicerlibEvents_OnErrorNodeConfigEvent
    {
        public short card;
        public short span;
        public short alarmCode;
        public short alarmData;

        /// <summary>
        /// Four shorts in a fixed order: card, span, alarmCode, alarmData. Example: (1, 0, 5, 12)
        /// stores card 1, span 0, alarmCode 5 and alarmData 12. Any reordering compiles without
        /// warning.
        /// </summary>
        public _DvoicerlibEvents_OnErrorNodeConfigEvent(short card, short span, short alarmCode, short alarmData)
        {
            this.card = card;
            this.span = span;
            this.alarmCode = alarmCode;
            this.alarmData = alarmData;
        }
    }

    /// <summary>
    /// Same card-and-span keying as the node configuration class, but with a single errorCode and
    /// no data field.
    /// </summary>
    public class _DvoicerlibEvents_OnISDNErrorEvent
    {
        public short card;
        public short span;
        public short errorCode;

        public _DvoicerlibEvents_OnISDNErrorEvent(short card, short span, short errorCode)
        {
            this.card = card;
            this.span = span;
            this.errorCode = errorCode;
        }
    }

    /// <summary>
    /// Port-only holder. It records nothing about the call that ended beyond which port it was on.
    /// </summary>
    public class _DvoicerlibEvents_OnAfterHangUpEvent
    {
        public short port;

        public _DvoicerlibEvents_OnAfterHangUpEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnGSMUSSDReceivedEvent
    {
        public short port;

        public _DvoicerlibEvents_OnGSMUSSDReceivedEvent(short port)
        {
            this.port = port;
        }
    }

    /// <summary>
    /// Keyed by card alone. infoCode and infoData are stored as raw shorts with no decoding.
    /// </summary>
    public class _DvoicerlibEvents_OnInfoReceivedEvent
    {
        public short card;
        public short infoCode;
        public short infoData;

        public _DvoicerlibEvents_OnInfoReceivedEvent(short card, short infoCode, short infoData)
        {
            this.card = card;
            this.infoCode = infoCode;
            this.infoData = infoData;
        }
    }

    public class _DvoicerlibEvents_OnAfterPickupEvent
    {
        public short port;

        public _DvoicerlibEvents_OnAfterPickupEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnBusyDetectedEvent
    {
        public short port;

        public _DvoicerlibEvents_OnBusyDetectedEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnAfterDialEvent
    {
        public short port;

        public _DvoicerlibEvents_OnAfterDialEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnRingDetectedEvent
    {
        public short port;

        public _DvoicerlibEvents_OnRingDetectedEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnLineReadyEvent
    {
        public short port;

        public _DvoicerlibEvents_OnLineReadyEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnLineOffEvent
    {
        public short port;

        public _DvoicerlibEvents_OnLineOffEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnCallingEvent
    {
        public short port;

        public _DvoicerlibEvents_OnCallingEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnDialToneDetectedEvent
    {
        public short port;

        public _DvoicerlibEvents_OnDialToneDetectedEvent(short port)
        {
            this.port = port;
        }
    }

    /// <summary>
    /// digit is stored as the short it was passed. No conversion to a character or string happens
    /// here.
    /// </summary>
    public class _DvoicerlibEvents_OnDigitDetectedEvent
    {
        public short port;
        public short digit;

        public _DvoicerlibEvents_OnDigitDetectedEvent(short port, short digit)
        {
            this.port = port;
            this.digit = digit;
        }
    }

    /// <summary>
    /// answerType is kept as a raw short. This class defines no named values for it.
    /// </summary>
    public class _DvoicerlibEvents_OnAnswerDetectedEvent
    {
        public short port;
        public short answerType;

        public _DvoicerlibEvents_OnAnswerDetectedEvent(short port, short answerType)
        {
            this.port = port;
            this.answerType = answerType;
        }
    }

    public class _DvoicerlibEvents_OnDigitsReceivedEvent
    {
        public short port;
        public short status;

        public _DvoicerlibEvents_OnDigitsReceivedEvent(short port, short status)
        {
            this.port = port;
            this.status = status;
        }
    }

    public class _DvoicerlibEvents_OnFaxDetectedEvent
    {
        public short port;

        public _DvoicerlibEvents_OnFaxDetectedEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnAfterFlashEvent
    {
        public short port;

        public _DvoicerlibEvents_OnAfterFlashEvent(short port)
        {
            this.port = port;
        }
    }

    /// <summary>
    /// stopStatus is stored as passed. The record-stop class further down uses the same field name
    /// and type.
    /// </summary>
    public class _DvoicerlibEvents_OnPlayStopEvent
    {
        public short port;
        public short stopStatus;

        public _DvoicerlibEvents_OnPlayStopEvent(short port, short stopStatus)
        {
            this.port = port;
            this.stopStatus = stopStatus;
        }
    }

    public class _DvoicerlibEvents_OnE1StateChangeEvent
    {
        public short port;
        public short state;

        public _DvoicerlibEvents_OnE1StateChangeEvent(short port, short state)
        {
            this.port = port;
            this.state = state;
        }
    }

    /// <summary>
    /// groupB is a plain short copied unchanged. It follows port in the constructor, like the other
    /// two-value classes.
    /// </summary>
    public class _DvoicerlibEvents_OnE1GroupBEvent
    {
        public short port;
        public short groupB;

        public _DvoicerlibEvents_OnE1GroupBEvent(short port, short groupB)
        {
            this.port = port;
            this.groupB = groupB;
        }
    }

    public class _DvoicerlibEvents_OnPlayStartEvent
    {
        public short port;

        public _DvoicerlibEvents_OnPlayStartEvent(short port)
        {
            this.port = port;
        }
    }

    /// <summary>
    /// A string sits between two shorts, so the constructor order is port, menu, option. menu may
    /// be null if null is passed.
    /// </summary>
    public class _DvoicerlibEvents_OnMenuEvent
    {
        public short port;
        public string menu;
        public short option;

        public _DvoicerlibEvents_OnMenuEvent(short port, string menu, short option)
        {
            this.port = port;
            this.menu = menu;
            this.option = option;
        }
    }

    /// <summary>
    /// Same port, string, option shape as the menu class, with prompt in place of menu.
    /// </summary>
    public class _DvoicerlibEvents_OnPromptEvent
    {
        public short port;
        public string prompt;
        public short option;

        public _DvoicerlibEvents_OnPromptEvent(short port, string prompt, short option)
        {
            this.port = port;
            this.prompt = prompt;
            this.option = option;
        }
    }

    public class _DvoicerlibEvents_OnR2ReceivedEvent
    {
        public short port;
        public short signal;

        public _DvoicerlibEvents_OnR2ReceivedEvent(short port, short signal)
        {
            this.port = port;
            this.signal = signal;
        }
    }

    /// <summary>
    /// number is kept as a string, so leading zeros or symbols in it are not lost to numeric
    /// conversion. Null is stored as null.
    /// </summary>
    public class _DvoicerlibEvents_OnCallerIDEvent
    {
        public short port;
        public string number;

        public _DvoicerlibEvents_OnCallerIDEvent(short port, string number)
        {
            this.port = port;
            this.number = number;
        }
    }

    public class _DvoicerlibEvents_OnRecordStartEvent
    {
        public short port;

        public _DvoicerlibEvents_OnRecordStartEvent(short port)
        {
            this.port = port;
        }
    }

    public class _DvoicerlibEvents_OnRecordStopEvent
    {
        public short port;
        public short stopStatus;

        public _DvoicerlibEvents_OnRecordStopEvent(short port, short stopStatus)
        {
            this.port = port;
            this.stopStatus = stopStatus;
        }
    }

    /// <summary>
    /// The only class with an int field, so elapsedTime can exceed the short range. Example: 40000
    /// fits here but would not fit the short fields used everywhere else in this file.
    /// </summary>
    public class _DvoicerlibEvents_OnRecordingEvent
    {
        public short port;
        public int elapsedTime;

        public _DvoicerlibEvents_OnRecordingEvent(short port, int elapsedTime)
        {
            this.port = port;
            this.elapsedTime = elapsedTime;
        }
    }

    /// <summary>
    /// port and state are copied as given. The class keeps no previous state, so it cannot show a
    /// transition on its own.
    /// </summary>
    public class _DvoicerlibEvents_OnCallStateChangeEvent
    {
        public short port;
        public short state;

        public _DvoicerlibEvents_OnCallStateChangeEvent(short port, short state)
        {
            this.port = port;
            this.state = state;
        }
    }

    /// <summary>
    /// status follows port, as in the other port-plus-status classes.
    /// </summary>
    public class _DvoicerlibEvents_OnAfterMakeCallEvent
    {
        public short port;
        public short status;

        public _DvoicerlibEvents_OnAfterMakeCallEvent(short port, short status)
        {
            this.port = port;
            this.status = status;
        }
    }

    public class _DvoicerlibEvents_OnLoggerEventEvent
    {
        public short port;
        public short loggerStatus;

        public _DvoicerlibEvents_OnLoggerEventEvent(short port, short loggerStatus)
        {
            this.port = port;
            this.loggerStatus = loggerStatus;
        }
    }

    /// <summary>
    /// Same four-short, card-first layout as the node configuration class, with e1Id in the span
    /// position.
    /// </summary>
    public class _DvoicerlibEvents_OnE1AlarmEvent
    {
        public short card;
        public short e1Id;
        public short alarmCode;
        public short alarmData;

        public _DvoicerlibEvents_OnE1AlarmEvent(short card, short e1Id, short alarmCode, short alarmData)
        {
            this.card = card;
            this.e1Id = e1Id;
            this.alarmCode = alarmCode;
            this.alarmData = alarmData;
        }
    }

    public class _DvoicerlibEvents_OnErrorDetectedEvent
    {
        public short card;
        public short errorCode;

        public _DvoicerlibEvents_OnErrorDetectedEvent(short card, short errorCode)
        {
            this.card = card;
            this.errorCode = errorCode;
        }
    }

    /// <summary>
    /// card, e1Id and response are stored in that order. response is a raw short with no decoding
    /// here.
    /// </summary>
    public class _DvoicerlibEvents_OnE1FramerResponseEvent
    {
        public short card;
        public short e1Id;
        public short response;

        public _DvoicerlibEvents_OnE1FramerResponseEvent(short card, short e1Id, short response)
        {
            this.card = card;
            this.e1Id = e1Id;
            this.response = response;
        }
    }

    /// <summary>
    /// signalCode is passed through the constructor unchanged and has no named values in this file.
    /// </summary>
    public class _DvoicerlibEvents_OnAudioSignalDetectedEvent
    {
        public short port;
        public short signalCode;

        public _DvoicerlibEvents_OnAudioSignalDetectedEvent(short port, short signalCode)
        {
            this.port = port;
            this.signalCode = signalCode;
        }
    }

    /// <summary>
    /// Like the other port-plus-status classes, it copies both shorts with no validation.
    /// </summary>
    public class _DvoicerlibEvents_OnSilenceDetectedEvent
    {
        public short port;
        public short status;

        public _DvoicerlibEvents_OnSilenceDetectedEvent(short port, short status)
        {
            this.port = port;
            this.status = status;
        }
    }

}
