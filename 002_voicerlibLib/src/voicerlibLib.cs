/*
 * Declares the managed view of the voice board's COM control: a dispatch interface for the events
 * the board raises, one delegate per event, a dispatch interface for the board's properties and
 * methods, and enums of the numeric codes those methods take. The diagnostic form calls members
 * with the same names and parameter shapes on its control. It passes short port, card or span
 * numbers, strings and unmanaged buffers, and branches on the short that comes back. The board
 * reports activity through the event members, and the enums are plain int, so each value is cast
 * to short at the call site.
 */
namespace voicerlibLib {
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The board's event interface, in the order the SinkHelper implements it.
    /// </summary>
    [Guid("6A1E0C21-5B0D-4C5E-9B43-2B7E8C1D0A01"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DvoicerlibEvents {
        /// <summary>
        /// No member carries a DispId attribute. Each returns void, so a handler hands nothing back
        /// to the raiser. Most take a port as their first short; the card-addressed ones are noted
        /// where they appear.
        /// </summary>
        void OnFlashDetected(short port);
        void OnGSMTimeout(short port, short state);
        void OnGSMMessage(short port, short state);
        void OnGSMSMSSent(short port);
        void OnGSMError(short port, short state);
        void OnGSMSMSReceived(short port);
        void OnGSMReady(short port, short state);
        void OnGSMSignalQuality(short port);
        void OnGSMReturnOK(short port, short state);
        void OnGSMOtherCall(short port);
        void OnGSMMemory(short port);
        void OnGSMMemoryFull(short port);
        void OnCallProgressTimeout(short port);
        void OnMailBoxDetected(short port, short status);
        void OnGSMSIM(short port, short state);
        void OnGSMSMSConfirmation(short port);
        /// <summary>
        /// Carries two port numbers, old then new, in place of the usual port and state pair.
        /// </summary>
        void OnChannel(short oldPort, short newPort);
        /// <summary>
        /// First of four events that carry a string; OnMenu, OnPrompt and OnCallerID are the
        /// others. Every other event carries numbers only.
        /// </summary>
        void OnNameID(short port, string name);
        void OnText(short port);
        void OnReverseCharging(short port);
        /// <summary>
        /// Addressed by card and span rather than port. It has the same four-short shape as
        /// OnE1Alarm, whose second value is named e1Id instead of span.
        /// </summary>
        void OnErrorNodeConfig(short card, short span, short alarmCode, short alarmData);
        void OnISDNError(short card, short span, short errorCode);
        void OnAfterHangUp(short port);
        void OnGSMUSSDReceived(short port);
        /// <summary>
        /// The form's vlib_OnInfoReceived reads these three values as e.card, e.infoCode and
        /// e.infoData. It uses card as an index into its per-board text, and it acts only on
        /// infoCode 1 and 2.
        /// </summary>
        void OnInfoReceived(short card, short infoCode, short infoData);
        void OnAfterPickup(short port);
        void OnBusyDetected(short port);
        void OnAfterDial(short port);
        void OnRingDetected(short port);
        void OnLineReady(short port);
        void OnLineOff(short port);
        void OnCalling(short port);
        void OnDialToneDetected(short port);
        void OnDigitDetected(short port, short digit);
        void OnAnswerDetected(short port, short answerType);
        void OnDigitsReceived(short port, short status);
        void OnFaxDetected(short port);
        void OnAfterFlash(short port);
        void OnPlayStop(short port, short stopStatus);
        void OnE1StateChange(short port, short state);
        void OnE1GroupB(short port, short groupB);
        void OnPlayStart(short port);
        void OnMenu(short port, string menu, short option);
        void OnPrompt(short port, string prompt, short option);
        void OnR2Received(short port, short signal);
        void OnCallerID(short port, string number);
        void OnRecordStart(short port);
        void OnRecordStop(short port, short stopStatus);
        /// <summary>
        /// This is the only event argument that is a 32-bit int; every other numeric argument here
        /// is a short.
        /// </summary>
        void OnRecording(short port, int elapsedTime);
        void OnCallStateChange(short port, short state);
        void OnAfterMakeCall(short port, short status);
        void OnLoggerEvent(short port, short loggerStatus);
        void OnE1Alarm(short card, short e1Id, short alarmCode, short alarmData);
        /// <summary>
        /// Card-level like OnInfoReceived and OnE1Alarm, so the first value is a board number, not
        /// a port.
        /// </summary>
        void OnErrorDetected(short card, short errorCode);
        void OnE1FramerResponse(short card, short e1Id, short response);
        void OnAudioSignalDetected(short port, short signalCode);
        void OnSilenceDetected(short port, short status);
    }

    /// <summary>
    /// Each delegate repeats the parameters of the event member of the same name, in the same
    /// order. The form's OnInfoReceived handler takes a sender and an event-args object instead of
    /// these raw shorts, so its signature does not match this group of delegates.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnFlashDetectedEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnGSMTimeoutEventHandler(short port, short state);
    public delegate void _DvoicerlibEvents_OnGSMMessageEventHandler(short port, short state);
    public delegate void _DvoicerlibEvents_OnGSMSMSSentEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnGSMErrorEventHandler(short port, short state);
    public delegate void _DvoicerlibEvents_OnGSMSMSReceivedEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnGSMReadyEventHandler(short port, short state);
    public delegate void _DvoicerlibEvents_OnGSMSignalQualityEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnGSMReturnOKEventHandler(short port, short state);
    public delegate void _DvoicerlibEvents_OnGSMOtherCallEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnGSMMemoryEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnGSMMemoryFullEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnCallProgressTimeoutEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnMailBoxDetectedEventHandler(short port, short status);
    public delegate void _DvoicerlibEvents_OnGSMSIMEventHandler(short port, short state);
    public delegate void _DvoicerlibEvents_OnGSMSMSConfirmationEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnChannelEventHandler(short oldPort, short newPort);
    public delegate void _DvoicerlibEvents_OnNameIDEventHandler(short port, string name);
    public delegate void _DvoicerlibEvents_OnTextEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnReverseChargingEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnErrorNodeConfigEventHandler(short card, short span, short alarmCode, short alarmData);
    public delegate void _DvoicerlibEvents_OnISDNErrorEventHandler(short card, short span, short errorCode);
    public delegate void _DvoicerlibEvents_OnAfterHangUpEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnGSMUSSDReceivedEventHandler(short port);
    /// <summary>
    /// Three shorts in the order card, infoCode, infoData, the same values the form reads off its
    /// event-args object.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnInfoReceivedEventHandler(short card, short infoCode, short infoData);
    public delegate void _DvoicerlibEvents_OnAfterPickupEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnBusyDetectedEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnAfterDialEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnRingDetectedEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnLineReadyEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnLineOffEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnCallingEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnDialToneDetectedEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnDigitDetectedEventHandler(short port, short digit);
    public delegate void _DvoicerlibEvents_OnAnswerDetectedEventHandler(short port, short answerType);
    public delegate void _DvoicerlibEvents_OnDigitsReceivedEventHandler(short port, short status);
    public delegate void _DvoicerlibEvents_OnFaxDetectedEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnAfterFlashEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnPlayStopEventHandler(short port, short stopStatus);
    public delegate void _DvoicerlibEvents_OnE1StateChangeEventHandler(short port, short state);
    public delegate void _DvoicerlibEvents_OnE1GroupBEventHandler(short port, short groupB);
    public delegate void _DvoicerlibEvents_OnPlayStartEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnMenuEventHandler(short port, string menu, short option);
    public delegate void _DvoicerlibEvents_OnPromptEventHandler(short port, string prompt, short option);
    public delegate void _DvoicerlibEvents_OnR2ReceivedEventHandler(short port, short signal);
    public delegate void _DvoicerlibEvents_OnCallerIDEventHandler(short port, string number);
    public delegate void _DvoicerlibEvents_OnRecordStartEventHandler(short port);
    public delegate void _DvoicerlibEvents_OnRecordStopEventHandler(short port, short stopStatus);
    /// <summary>
    /// Keeps the int elapsedTime of OnRecording; a short here would not match the event member.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnRecordingEventHandler(short port, int elapsedTime);
    public delegate void _DvoicerlibEvents_OnCallStateChangeEventHandler(short port, short state);
    public delegate void _DvoicerlibEvents_OnAfterMakeCallEventHandler(short port, short status);
    /// <summary>
    /// The name repeats Event because the event member is itself named OnLoggerEvent.
    /// </summary>
    public delegate void _DvoicerlibEvents_OnLoggerEventEventHandler(short port, short loggerStatus);
    public delegate void _DvoicerlibEvents_OnE1AlarmEventHandler(short card, short e1Id, short alarmCode, short alarmData);
    public delegate void _DvoicerlibEvents_OnErrorDetectedEventHandler(short card, short errorCode);
    public delegate void _DvoicerlibEvents_OnE1FramerResponseEventHandler(short card, short e1Id, short response);
    public delegate void _DvoicerlibEvents_OnAudioSignalDetectedEventHandler(short port, short signalCode);
    public delegate void _DvoicerlibEvents_OnSilenceDetectedEventHandler(short port, short status);

    /// <summary>
    /// The board's own members. Status returns are 0 for success, any other value is an error code
    /// whose text comes from ReturnCodeToString. Text comes back as ANSI, ending in a NUL, in the
    /// unmanaged buffer the caller passes.
    /// </summary>
    [Guid("6A1E0C21-5B0D-4C5E-9B43-2B7E8C1D0A02"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _Dvoicerlib {
        /// <summary>
        /// A read-only count exposed as a property. GetCardsCount further down is a separate member
        /// that also returns a short.
        /// </summary>
        short CardsCount { get; }
        string ConfigPath { get; set; }
        bool DriverEnabled { get; }
        string DriverVersion { get; }
        string FirmwareVersion { get; }
        string StockSigPath { get; set; }
        /// <summary>
        /// Members are addressed by port, by card, or by card and span. On/off switches such as
        /// enable are shorts rather than bools, while IsPlaying, IsRecording and IdleSettings use
        /// bool.
        /// </summary>
        short AudioMonitor(short port, short enable);
        short ClearDigits(short port);
        short ConfigE1Thread(short port, short option, short value);
        short ConfigGSMThread(short port, short option, short value);
        short ConfigISDNThread(short card, short span, short option, short value);
        short CreateCallProgress(short port, string configFile);
        short CreateE1Thread(short port);
        short CreateGSMThread(short port);
        short CreateISDNThread(short card, short span);
        short CreateLoggerControl(short port, short mode);
        short CreateLoggerVELRANEX(short port, short mode);
        short DestroyCallProgress(short port);
        short DestroyE1Thread(short port);
        short DestroyGSMThread(short port);
        short DestroyISDNThread(short card, short span);
        short DestroyLoggerControl(short port);
        short DestroyLoggerVELRANEX(short port);
        short Dial(short port, string number, short delay, short supervision);
        short DisableAnswerDetection(short port);
        short DisableCallProgress(short port);
        short DisableGSMThread(short port);
        short DisableInputBuffer(short port);
        short DisableISDNThread(short card, short span);
        short DisablePulseDetection(short port);
        short EnableAnswerDetection(short port);
        short EnableCallProgress(short port, short cpType);
        short EnableDebug(int flags);
        short EnableFSKDetection(short port, short enable, short callerIdMode);
        short EnableGSMThread(short port);
        short EnableInputBuffer(short port, short mode);
        short EnableISDNThread(short card, short span);
        short EnablePulseDetection(short port, short sensitivity);
        short Flash(short port, short durationMs, short param3);
        short GenerateMF(short port, short mfType, short param3);
        /// <summary>
        /// Takes only card and channel, whereas GetSpanAbsolute also takes a span.
        /// </summary>
        short GetAbsolutePortNumber(short card, short channel);
        short GetAlarmStatus(short card);
        short GetBusyCause(short port);
        /// <summary>
        /// No buffer length is passed with any IntPtr buffer. The caller must allocate enough
        /// unmanaged memory for the longest text plus its NUL before the call.
        /// </summary>
        short GetCallerID(short port, IntPtr buffer);
        short GetCardInfo(short card, IntPtr buffer);
        short GetCardInterface(short card);
        short GetCardPortsCount(short card);
        short GetCardsCount();
        short GetCardType(short card);
        short GetDigits(short port, short maxDigits, string terminators, int timeoutMs, int interDigitTimeoutMs);
        short GetE1Number(short port, IntPtr buffer);
        short GetLibVersion(IntPtr buffer, short libType);
        short GetLoggerCallType(short port);
        short GetNameID(short port, IntPtr buffer);
        short GetPortCardType(short port);
        short GetPortInterface(short port);
        short GetPortsCount();
        /// <summary>
        /// The form passes its current board, its current span and the channel typed by the user,
        /// and treats a zero result as no valid channel. Any other result is used as the port for
        /// SetRecordFormat and TxRxMixEnable. Here the return value is a port, so the
        /// zero-means-success rule for status returns does not apply.
        /// </summary>
        short GetSpanAbsolute(short card, short span, short channel);
        short GetText(short port, IntPtr buffer);
        short GetVersion(short card);
        short GSMCallControl(short port, short action, short index);
        short GSMCheckSignalQuality(short port);
        short GSMClearAllSMS(short port, short mode);
        short GSMDeleteSMS(short port, short index);
        short GSMGetIndexList(short port, IntPtr buffer);
        short GSMGetLastCommand(short port, IntPtr buffer);
        short GSMGetMemory(short port, IntPtr buffer);
        short GSMGetMessage(short port, IntPtr buffer);
        short GSMGetSignalQuality(short port, IntPtr buffer);
        short GSMGetSMS(short port, IntPtr buffer);
        short GSMGetSMSConfirmation(short port, IntPtr buffer);
        short GSMGetUSSD(short port, IntPtr buffer);
        short GSMListSMS(short port, short listType);
        short GSMReadAndDeleteSMS(short port, short index);
        short GSMRestartPort(short port);
        short GSMSendSMS(short port, string number, string message);
        short HangUp(short port);
        short IdleAbort(short port);
        /// <summary>
        /// The parameters have no meaningful names, so arguments must be given strictly by
        /// position. The bools sit at p2, p5 and p6, the int at p8 and the string at p10; every
        /// other parameter is a short.
        /// </summary>
        short IdleSettings(short port, bool p2, short p3, short p4, bool p5, bool p6, short p7, int p8, short p9, string p10);
        short IdleStart(short port);
        bool IsPlaying(short port);
        bool IsRecording(short port);
        short PickUp(short port, short signalling);
        short PlayCardinal(short port, string value, string terminators, short param4);
        short PlayCurrency(short port, string value, string terminators, short speechType);
        short PlayDate(short port, string value, string format, string terminators, short speechType);
        short PlayFile(short port, string fileName, string terminators, short param4);
        short PlayNumber(short port, string value, string terminators, short param4);
        short PlayTime(short port, string value, string terminators, short speechType);
        short ReadDigits(short port, IntPtr buffer);
        short RecordFile(short port, string fileName, string terminators);
        /// <summary>
        /// The error code goes in and its text comes back in the buffer. The method's own return
        /// value is again a status.
        /// </summary>
        short ReturnCodeToString(short code, IntPtr buffer);
        short ReturnCodeToStringCauseBusy(short code, IntPtr buffer);
        short SendISDNCommand(short port, short command);
        short SendR2Command(short port, short command);
        short SetAlarmMode(short card, short mode);
        short SetCardDetections(short card, short detection, short frequency, short param4);
        short SetCardSyncMode(short card, short mode);
        short SetDetectionType(short port, short detectionType, short enable);
        /// <summary>
        /// Like IdleSettings, the first three parameters are positional shorts with no descriptive
        /// names.
        /// </summary>
        short SetDigitFrequency(short p1, short p2, short p3, short digit, short frequency);
        short SetE1CRC4Option(short card, short span, short enable);
        short SetGSMMode(short mode);
        short SetNameID(short port, string name);
        short SetPlayFormat(short port, short format);
        short SetPortID(short port, string id);
        /// <summary>
        /// The form passes a pvFileFormat value cast to short. When this fails it only logs the
        /// error and still goes on to TxRxMixEnable, so recording then keeps the previous format.
        /// </summary>
        short SetRecordFormat(short port, short format);
        short SetRecordGain(short port, short gain);
        short SetSilenceThreshold(short port, short threshold);
        short SetText(short card, string text);
        short SetTwist(short port, short twist1, short twist2);
        short ShutdownVoicerLib();
        short StartVoicerLib();
        short StopPlayFile(short port);
        short StopRecordFile(short port);
        /// <summary>
        /// The form passes 1 when its checkbox is ticked, after setting the record format, and 0
        /// when it is cleared, without touching the format.
        /// </summary>
        short TxRxMixEnable(short port, short enable);
    }

    /// <summary>
    /// Every enum here has the default int underlying type. A value therefore needs an explicit
    /// (short) cast before it can go to a method of _Dvoicerlib.
    /// </summary>
    public enum pvCallerIdMode { cidBR = 1 }
    /// <summary>
    /// The values are written in hex: 0x0408 is 1032 and 0x0418 is 1048 in decimal, and both fit in
    /// a short.
    /// </summary>
    public enum pvCardType { cpVB0408PCI = 0x0408, cpVB0408PCIe = 0x0418 }
    public enum pvDet { detSuperv = 1 }
    public enum pvEnableFSK { FSK_Disabled = 0, FSK_Enabled = 1 }
    public enum pvEnablePort { epInputBufferEnabled = 1 }
    /// <summary>
    /// Both values fit in a short. A status return can be compared with them after casting the
    /// member to short, and neither equals the success value 0.
    /// </summary>
    public enum pvErrorCodes { InputBufferAlreadyEnabled = 1120, cpDefaultCfgFileOutdated = 1121 }
    /// <summary>
    /// Value 1 has no member, so a format's value differs from its place in the list. The form's
    /// combo lists the five names in this order and maps each index through a switch. For example,
    /// index 1 sends ffWavePCM, which is 2, and index 4 sends ffWave49, which is 5. Casting the
    /// index directly would send the wrong format.
    /// </summary>
    public enum pvFileFormat { ffWaveULaw = 0, ffWavePCM = 2, ffGsm610 = 3, ffWaveALaw = 4, ffWave49 = 5 }
    /// <summary>
    /// Numbering starts at 1, so 0 has no member in this enum.
    /// </summary>
    public enum pvGerenciamentoDigitos { gdMaxDigitos = 1, gdDigitoFinalizador = 2, gdTimeoutGlobal = 3, gdTimeoutInterDigito = 4 }
    public enum pvGerenciamentoDiscagem { gdSemSupervisao = 0 }
    public enum pvGsmModes { gsm_default = 0, gsm_alcatel = 1 }
    public enum pvSelectMF { MF = 0, MFC = 1 }
    public enum pvSinalizacaoAtendimento { satSinalizacaoBR0318 = 1 }
    public enum pvSpeechType { spchFalaArquivo = 1 }
    /// <summary>
    /// Value 2 has no member. A status of 2 cast to this enum is still a valid value but has no
    /// name, and its ToString gives "2".
    /// </summary>
    public enum pvStatusOperacao { staDigitoRecebido = 1, staInterrompido = 3 }
    public enum pvTipoCP { cpTypeAll = 1 }
    /// <summary>
    /// DTMF is 1 and MF is 2, so 0 has no name here.
    /// </summary>
    public enum pvTipoDet { detDTMF = 1, detMF = 2 }
    /// <summary>
    /// Three members numbered 1 to 3 in the order answer, progress, ring.
    /// </summary>
    public enum pvTipoSupervisao { supvSupervisaoAtendimento = 1, supvSupervisaoProgresso = 2, supvSupervisaoRing = 3 }
    /// <summary>
    /// LIB_DLL is 0 and LIB_COM is 1. Unlike most enums here, numbering starts at 0.
    /// </summary>
    public enum pvTipoVersao { LIB_DLL = 0, LIB_COM = 1 }
    public enum ConfigE1Thread_Options { E1THRD_OPT_RINGBACK_BR = 11, E1THRD_OPT_CONGESTION_TIMEOUT = 12, E1THRD_OPT_BUSY_TIMEOUT = 13 }
    public enum EventFlags { LOG_ALL = 623 }
    public enum TipoISDNThread { ISDN_SWITCH_TYPE_CPE = 1 }
}
