/*
 * Receives event calls from a COM component on one object and hands each one to the handler stored
 * in the matching public delegate field. Every event method takes the same two steps: it tests its
 * own delegate for null, then invokes it with the arguments in the same order and types. Aside
 * from those delegate fields and the connection cookie, the object holds no state, and it keeps
 * nothing between calls. Its constructor is internal, so only code in this assembly can create a
 * sink. Because the fields are public, handlers and the cookie can be set by any code holding the
 * instance.
 */
namespace voicerlibLib {
    using System.Runtime.InteropServices;
    using System;
    
    
    /// <summary>
    /// COM event sink: the component calls these methods through the _DvoicerlibEvents interface,
    /// and each call is passed on to the matching delegate field. ClassInterfaceType.None means COM
    /// sees only the implemented event interface, with no class interface generated from the public
    /// members.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _DvoicerlibEvents_SinkHelper : _DvoicerlibEvents {
        /// <summary>
        /// Each delegate field starts null and stays null until a handler is attached. While a
        /// field is null, the matching event is received from COM and silently dropped, with no
        /// error and no queuing.
        /// </summary>
        public _DvoicerlibEvents_OnFlashDetectedEventHandler m_OnFlashDetectedDelegate;
        
        public _DvoicerlibEvents_OnGSMTimeoutEventHandler m_OnGSMTimeoutDelegate;
        
        public _DvoicerlibEvents_OnGSMMessageEventHandler m_OnGSMMessageDelegate;
        
        public _DvoicerlibEvents_OnGSMSMSSentEventHandler m_OnGSMSMSSentDelegate;
        
        public _DvoicerlibEvents_OnGSMErrorEventHandler m_OnGSMErrorDelegate;
        
        public _DvoicerlibEvents_OnGSMSMSReceivedEventHandler m_OnGSMSMSReceivedDelegate;
        
        public _DvoicerlibEvents_OnGSMReadyEventHandler m_OnGSMReadyDelegate;
        
        public _DvoicerlibEvents_OnGSMSignalQualityEventHandler m_OnGSMSignalQualityDelegate;
        
        public _DvoicerlibEvents_OnGSMReturnOKEventHandler m_OnGSMReturnOKDelegate;
        
        public _DvoicerlibEvents_OnGSMOtherCallEventHandler m_OnGSMOtherCallDelegate;
        
        public _DvoicerlibEvents_OnGSMMemoryEventHandler m_OnGSMMemoryDelegate;
        
        public _DvoicerlibEvents_OnGSMMemoryFullEventHandler m_OnGSMMemoryFullDelegate;
        
        public _DvoicerlibEvents_OnCallProgressTimeoutEventHandler m_OnCallProgressTimeoutDelegate;
        
        public _DvoicerlibEvents_OnMailBoxDetectedEventHandler m_OnMailBoxDetectedDelegate;
        
        public _DvoicerlibEvents_OnGSMSIMEventHandler m_OnGSMSIMDelegate;
        
        public _DvoicerlibEvents_OnGSMSMSConfirmationEventHandler m_OnGSMSMSConfirmationDelegate;
        
        public _DvoicerlibEvents_OnChannelEventHandler m_OnChannelDelegate;
        
        public _DvoicerlibEvents_OnNameIDEventHandler m_OnNameIDDelegate;
        
        public _DvoicerlibEvents_OnTextEventHandler m_OnTextDelegate;
        
        public _DvoicerlibEvents_OnReverseChargingEventHandler m_OnReverseChargingDelegate;
        
        /// <summary>
        /// The handler type takes four shorts, card first. Assigning a method with a different
        /// signature fails at compile time.
        /// </summary>
        public _DvoicerlibEvents_OnErrorNodeConfigEventHandler m_OnErrorNodeConfigDelegate;
        
        public _DvoicerlibEvents_OnISDNErrorEventHandler m_OnISDNErrorDelegate;
        
        public _DvoicerlibEvents_OnAfterHangUpEventHandler m_OnAfterHangUpDelegate;
        
        public _DvoicerlibEvents_OnGSMUSSDReceivedEventHandler m_OnGSMUSSDReceivedDelegate;
        
        public _DvoicerlibEvents_OnInfoReceivedEventHandler m_OnInfoReceivedDelegate;
        
        public _DvoicerlibEvents_OnAfterPickupEventHandler m_OnAfterPickupDelegate;
        
        public _DvoicerlibEvents_OnBusyDetectedEventHandler m_OnBusyDetectedDelegate;
        
        public _DvoicerlibEvents_OnAfterDialEventHandler m_OnAfterDialDelegate;
        
        public _DvoicerlibEvents_OnRingDetectedEventHandler m_OnRingDetectedDelegate;
        
        public _DvoicerlibEvents_OnLineReadyEventHandler m_OnLineReadyDelegate;
        
        public _DvoicerlibEvents_OnLineOffEventHandler m_OnLineOffDelegate;
        
        public _DvoicerlibEvents_OnCallingEventHandler m_OnCallingDelegate;
        
        public _DvoicerlibEvents_OnDialToneDetectedEventHandler m_OnDialToneDetectedDelegate;
        
        public _DvoicerlibEvents_OnDigitDetectedEventHandler m_OnDigitDetectedDelegate;
        
        public _DvoicerlibEvents_OnAnswerDetectedEventHandler m_OnAnswerDetectedDelegate;
        
        public _DvoicerlibEvents_OnDigitsReceivedEventHandler m_OnDigitsReceivedDelegate;
        
        public _DvoicerlibEvents_OnFaxDetectedEventHandler m_OnFaxDetectedDelegate;
        
        public _DvoicerlibEvents_OnAfterFlashEventHandler m_OnAfterFlashDelegate;
        
        public _DvoicerlibEvents_OnPlayStopEventHandler m_OnPlayStopDelegate;
        
        public _DvoicerlibEvents_OnE1StateChangeEventHandler m_OnE1StateChangeDelegate;
        
        public _DvoicerlibEvents_OnE1GroupBEventHandler m_OnE1GroupBDelegate;
        
        public _DvoicerlibEvents_OnPlayStartEventHandler m_OnPlayStartDelegate;
        
        public _DvoicerlibEvents_OnMenuEventHandler m_OnMenuDelegate;
        
        public _DvoicerlibEvents_OnPromptEventHandler m_OnPromptDelegate;
        
        public _DvoicerlibEvents_OnR2ReceivedEventHandler m_OnR2ReceivedDelegate;
        
        public _DvoicerlibEvents_OnCallerIDEventHandler m_OnCallerIDDelegate;
        
        public _DvoicerlibEvents_OnRecordStartEventHandler m_OnRecordStartDelegate;
        
        public _DvoicerlibEvents_OnRecordStopEventHandler m_OnRecordStopDelegate;
        
        /// <summary>
        /// Unlike its neighbours, this handler type takes an int as its second parameter.
        /// </summary>
        public _DvoicerlibEvents_OnRecordingEventHandler m_OnRecordingDelegate;
        
        public _DvoicerlibEvents_OnCallStateChangeEventHandler m_OnCallStateChangeDelegate;
        
        public _DvoicerlibEvents_OnAfterMakeCallEventHandler m_OnAfterMakeCallDelegate;
        
        public _DvoicerlibEvents_OnLoggerEventEventHandler m_OnLoggerEventDelegate;
        
        public _DvoicerlibEvents_OnE1AlarmEventHandler m_OnE1AlarmDelegate;
        
        public _DvoicerlibEvents_OnErrorDetectedEventHandler m_OnErrorDetectedDelegate;
        
        public _DvoicerlibEvents_OnE1FramerResponseEventHandler m_OnE1FramerResponseDelegate;
        
        public _DvoicerlibEvents_OnAudioSignalDetectedEventHandler m_OnAudioSignalDetectedDelegate;
        
        public _DvoicerlibEvents_OnSilenceDetectedEventHandler m_OnSilenceDetectedDelegate;
        
        /// <summary>
        /// Connection cookie for this sink's advise on the component's connection point. It is zero
        /// until a connection is made, and the same value has to be passed back when the sink is
        /// detached. Losing it leaves the component still calling this sink.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Invokes every handler combined into the delegate, in the order they were added. If one
        /// throws, the rest are skipped and the exception leaves this method.
        /// </summary>
        public void OnFlashDetected(System.Int16 port) {
            if ((this.m_OnFlashDetectedDelegate != null)) {
                this.m_OnFlashDetectedDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// port and state are passed through unchanged and in the same positions. The handler gets
        /// exactly the values the component sent, with no range check.
        /// </summary>
        public void OnGSMTimeout(System.Int16 port, System.Int16 state) {
            if ((this.m_OnGSMTimeoutDelegate != null)) {
                this.m_OnGSMTimeoutDelegate(port, state);
                return;
            }
        }
        
        /// <summary>
        /// Nothing is returned to the component, so a handler can only report failure from this
        /// call by throwing.
        /// </summary>
        public void OnGSMMessage(System.Int16 port, System.Int16 state) {
            if ((this.m_OnGSMMessageDelegate != null)) {
                this.m_OnGSMMessageDelegate(port, state);
                return;
            }
        }
        
        /// <summary>
        /// The handler runs synchronously on the thread that calls this method. The call does not
        /// complete until the handler returns.
        /// </summary>
        public void OnGSMSMSSent(System.Int16 port) {
            if ((this.m_OnGSMSMSSentDelegate != null)) {
                this.m_OnGSMSMSSentDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// state is forwarded as a raw short. This method gives it no meaning and does not act on
        /// error values itself.
        /// </summary>
        public void OnGSMError(System.Int16 port, System.Int16 state) {
            if ((this.m_OnGSMErrorDelegate != null)) {
                this.m_OnGSMErrorDelegate(port, state);
                return;
            }
        }
        
        /// <summary>
        /// Only the port is forwarded. No message content passes through this call.
        /// </summary>
        public void OnGSMSMSReceived(System.Int16 port) {
            if ((this.m_OnGSMSMSReceivedDelegate != null)) {
                this.m_OnGSMSMSReceivedDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// Int16 is the same type as short, so these arguments match the short fields of the
        /// AxvoicerlibLib holder class without conversion.
        /// </summary>
        public void OnGSMReady(System.Int16 port, System.Int16 state) {
            if ((this.m_OnGSMReadyDelegate != null)) {
                this.m_OnGSMReadyDelegate(port, state);
                return;
            }
        }
        
        /// <summary>
        /// Forwards only the port. No signal value is part of this call's signature.
        /// </summary>
        public void OnGSMSignalQuality(System.Int16 port) {
            if ((this.m_OnGSMSignalQualityDelegate != null)) {
                this.m_OnGSMSignalQualityDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// The delegate field is read at call time, so a handler swapped in just before the event
        /// is the one that runs.
        /// </summary>
        public void OnGSMReturnOK(System.Int16 port, System.Int16 state) {
            if ((this.m_OnGSMReturnOKDelegate != null)) {
                this.m_OnGSMReturnOKDelegate(port, state);
                return;
            }
        }
        
        /// <summary>
        /// Single-argument forwarder that hands the port on exactly as received.
        /// </summary>
        public void OnGSMOtherCall(System.Int16 port) {
            if ((this.m_OnGSMOtherCallDelegate != null)) {
                this.m_OnGSMOtherCallDelegate(port);
                return;
            }
        }
        
        public void OnGSMMemory(System.Int16 port) {
            if ((this.m_OnGSMMemoryDelegate != null)) {
                this.m_OnGSMMemoryDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// Uses a delegate separate from OnGSMMemory's. Attaching a handler to one does not make
        /// the other event reach it.
        /// </summary>
        public void OnGSMMemoryFull(System.Int16 port) {
            if ((this.m_OnGSMMemoryFullDelegate != null)) {
                this.m_OnGSMMemoryFullDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// The field holds a single delegate reference. To run several handlers for this event,
        /// combine them into that one delegate.
        /// </summary>
        public void OnCallProgressTimeout(System.Int16 port) {
            if ((this.m_OnCallProgressTimeoutDelegate != null)) {
                this.m_OnCallProgressTimeoutDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// The second argument is named status, not state, and is passed on unchanged in second
        /// position.
        /// </summary>
        public void OnMailBoxDetected(System.Int16 port, System.Int16 status) {
            if ((this.m_OnMailBoxDetectedDelegate != null)) {
                this.m_OnMailBoxDetectedDelegate(port, status);
                return;
            }
        }
        
        /// <summary>
        /// The sink keeps no record of earlier state values, so each call stands alone.
        /// </summary>
        public void OnGSMSIM(System.Int16 port, System.Int16 state) {
            if ((this.m_OnGSMSIMDelegate != null)) {
                this.m_OnGSMSIMDelegate(port, state);
                return;
            }
        }
        
        public void OnGSMSMSConfirmation(System.Int16 port) {
            if ((this.m_OnGSMSMSConfirmationDelegate != null)) {
                this.m_OnGSMSMSConfirmationDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// Both arguments are ports, oldPort first and newPort second. Example: a call with (4, 9)
        /// reaches the handler as oldPort 4 and newPort 9.
        /// </summary>
        public void OnChannel(System.Int16 oldPort, System.Int16 newPort) {
            if ((this.m_OnChannelDelegate != null)) {
                this.m_OnChannelDelegate(oldPort, newPort);
                return;
            }
        }
        
        /// <summary>
        /// The name string is handed on as received. A null or empty string is forwarded as is,
        /// with no check here.
        /// </summary>
        public void OnNameID(System.Int16 port, string name) {
            if ((this.m_OnNameIDDelegate != null)) {
                this.m_OnNameIDDelegate(port, name);
                return;
            }
        }
        
        public void OnText(System.Int16 port) {
            if ((this.m_OnTextDelegate != null)) {
                this.m_OnTextDelegate(port);
                return;
            }
        }
        
        public void OnReverseCharging(System.Int16 port) {
            if ((this.m_OnReverseChargingDelegate != null)) {
                this.m_OnReverseChargingDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// Four shorts keyed by card and span rather than port, forwarded in the order card, span,
        /// alarmCode, alarmData.
        /// </summary>
        public void OnErrorNodeConfig(System.Int16 card, System.Int16 span, System.Int16 alarmCode, System.Int16 alarmData) {
            if ((this.m_OnErrorNodeConfigDelegate != null)) {
                this.m_OnErrorNodeConfigDelegate(card, span, alarmCode, alarmData);
                return;
            }
        }
        
        /// <summary>
        /// Three shorts, card, span and errorCode, passed on in that order with no port involved.
        /// </summary>
        public void OnISDNError(System.Int16 card, System.Int16 span, System.Int16 errorCode) {
            if ((this.m_OnISDNErrorDelegate != null)) {
                this.m_OnISDNErrorDelegate(card, span, errorCode);
                return;
            }
        }
        
        /// <summary>
        /// The sink does not track which ports are on or off hook. Any such state has to be kept by
        /// the handler.
        /// </summary>
        public void OnAfterHangUp(System.Int16 port) {
            if ((this.m_OnAfterHangUpDelegate != null)) {
                this.m_OnAfterHangUpDelegate(port);
                return;
            }
        }
        
        public void OnGSMUSSDReceived(System.Int16 port) {
            if ((this.m_OnGSMUSSDReceivedDelegate != null)) {
                this.m_OnGSMUSSDReceivedDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// Keyed by card alone. infoCode and infoData are passed through as raw shorts.
        /// </summary>
        public void OnInfoReceived(System.Int16 card, System.Int16 infoCode, System.Int16 infoData) {
            if ((this.m_OnInfoReceivedDelegate != null)) {
                this.m_OnInfoReceivedDelegate(card, infoCode, infoData);
                return;
            }
        }
        
        public void OnAfterPickup(System.Int16 port) {
            if ((this.m_OnAfterPickupDelegate != null)) {
                this.m_OnAfterPickupDelegate(port);
                return;
            }
        }
        
        public void OnBusyDetected(System.Int16 port) {
            if ((this.m_OnBusyDetectedDelegate != null)) {
                this.m_OnBusyDetectedDelegate(port);
                return;
            }
        }
        
        public void OnAfterDial(System.Int16 port) {
            if ((this.m_OnAfterDialDelegate != null)) {
                this.m_OnAfterDialDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// Repeated calls for the same port are forwarded one by one. Counting them is left to the
        /// handler, since the sink stores nothing between calls.
        /// </summary>
        public void OnRingDetected(System.Int16 port) {
            if ((this.m_OnRingDetectedDelegate != null)) {
                this.m_OnRingDetectedDelegate(port);
                return;
            }
        }
        
        public void OnLineReady(System.Int16 port) {
            if ((this.m_OnLineReadyDelegate != null)) {
                this.m_OnLineReadyDelegate(port);
                return;
            }
        }
        
        public void OnLineOff(System.Int16 port) {
            if ((this.m_OnLineOffDelegate != null)) {
                this.m_OnLineOffDelegate(port);
                return;
            }
        }
        
        public void OnCalling(System.Int16 port) {
            if ((this.m_OnCallingDelegate != null)) {
                this.m_OnCallingDelegate(port);
                return;
            }
        }
        
        public void OnDialToneDetected(System.Int16 port) {
            if ((this.m_OnDialToneDetectedDelegate != null)) {
                this.m_OnDialToneDetectedDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// digit is forwarded as a short and is not converted to a character.
        /// </summary>
        public void OnDigitDetected(System.Int16 port, System.Int16 digit) {
            if ((this.m_OnDigitDetectedDelegate != null)) {
                this.m_OnDigitDetectedDelegate(port, digit);
                return;
            }
        }
        
        /// <summary>
        /// answerType is forwarded unchanged. This class gives it no named values.
        /// </summary>
        public void OnAnswerDetected(System.Int16 port, System.Int16 answerType) {
            if ((this.m_OnAnswerDetectedDelegate != null)) {
                this.m_OnAnswerDetectedDelegate(port, answerType);
                return;
            }
        }
        
        /// <summary>
        /// Only port and a status reach the handler. The digits themselves are not arguments of
        /// this call.
        /// </summary>
        public void OnDigitsReceived(System.Int16 port, System.Int16 status) {
            if ((this.m_OnDigitsReceivedDelegate != null)) {
                this.m_OnDigitsReceivedDelegate(port, status);
                return;
            }
        }
        
        public void OnFaxDetected(System.Int16 port) {
            if ((this.m_OnFaxDetectedDelegate != null)) {
                this.m_OnFaxDetectedDelegate(port);
                return;
            }
        }
        
        public void OnAfterFlash(System.Int16 port) {
            if ((this.m_OnAfterFlashDelegate != null)) {
                this.m_OnAfterFlashDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// stopStatus passes through unchanged in second position, matching the stopStatus field of
        /// the holder class.
        /// </summary>
        public void OnPlayStop(System.Int16 port, System.Int16 stopStatus) {
            if ((this.m_OnPlayStopDelegate != null)) {
                this.m_OnPlayStopDelegate(port, stopStatus);
                return;
            }
        }
        
        public void OnE1StateChange(System.Int16 port, System.Int16 state) {
            if ((this.m_OnE1StateChangeDelegate != null)) {
                this.m_OnE1StateChangeDelegate(port, state);
                return;
            }
        }
        
        /// <summary>
        /// groupB is forwarded as a raw short in second position.
        /// </summary>
        public void OnE1GroupB(System.Int16 port, System.Int16 groupB) {
            if ((this.m_OnE1GroupBDelegate != null)) {
                this.m_OnE1GroupBDelegate(port, groupB);
                return;
            }
        }
        
        public void OnPlayStart(System.Int16 port) {
            if ((this.m_OnPlayStartDelegate != null)) {
                this.m_OnPlayStartDelegate(port);
                return;
            }
        }
        
        /// <summary>
        /// Argument order is port, string, option, and the handler receives them in those same
        /// positions. A null menu string is forwarded as null.
        /// </summary>
        public void OnMenu(System.Int16 port, string menu, System.Int16 option) {
            if ((this.m_OnMenuDelegate != null)) {
                this.m_OnMenuDelegate(port, menu, option);
                return;
            }
        }
        
        /// <summary>
        /// Same shape as OnMenu, with prompt in place of menu.
        /// </summary>
        public void OnPrompt(System.Int16 port, string prompt, System.Int16 option) {
            if ((this.m_OnPromptDelegate != null)) {
                this.m_OnPromptDelegate(port, prompt, option);
                return;
            }
        }
        
        /// <summary>
        /// signal is passed on unchanged as a short.
        /// </summary>
        public void OnR2Received(System.Int16 port, System.Int16 signal) {
            if ((this.m_OnR2ReceivedDelegate != null)) {
                this.m_OnR2ReceivedDelegate(port, signal);
                return;
            }
        }
        
        /// <summary>
        /// number is forwarded as a string, so no leading zeros are lost to numeric conversion
        /// here.
        /// </summary>
        public void OnCallerID(System.Int16 port, string number) {
            if ((this.m_OnCallerIDDelegate != null)) {
                this.m_OnCallerIDDelegate(port, number);
                return;
            }
        }
        
        public void OnRecordStart(System.Int16 port) {
            if ((this.m_OnRecordStartDelegate != null)) {
                this.m_OnRecordStartDelegate(port);
                return;
            }
        }
        
        public void OnRecordStop(System.Int16 port, System.Int16 stopStatus) {
            if ((this.m_OnRecordStopDelegate != null)) {
                this.m_OnRecordStopDelegate(port, stopStatus);
                return;
            }
        }
        
        /// <summary>
        /// elapsedTime is an int, the only non-short numeric argument in this class. Example: 70000
        /// passes through intact, whereas a short parameter would cap at 32767.
        /// </summary>
        public void OnRecording(System.Int16 port, int elapsedTime) {
            if ((this.m_OnRecordingDelegate != null)) {
                this.m_OnRecordingDelegate(port, elapsedTime);
                return;
            }
        }
        
        /// <summary>
        /// state is forwarded without comparison to any earlier value, since the sink keeps no
        /// per-port state.
        /// </summary>
        public void OnCallStateChange(System.Int16 port, System.Int16 state) {
            if ((this.m_OnCallStateChangeDelegate != null)) {
                this.m_OnCallStateChangeDelegate(port, state);
                return;
            }
        }
        
        public void OnAfterMakeCall(System.Int16 port, System.Int16 status) {
            if ((this.m_OnAfterMakeCallDelegate != null)) {
                this.m_OnAfterMakeCallDelegate(port, status);
                return;
            }
        }
        
        /// <summary>
        /// loggerStatus passes through unchanged in second position.
        /// </summary>
        public void OnLoggerEvent(System.Int16 port, System.Int16 loggerStatus) {
            if ((this.m_OnLoggerEventDelegate != null)) {
                this.m_OnLoggerEventDelegate(port, loggerStatus);
                return;
            }
        }
        
        /// <summary>
        /// Card-keyed like OnErrorNodeConfig, with e1Id in second position. The four shorts are
        /// forwarded in order.
        /// </summary>
        public void OnE1Alarm(System.Int16 card, System.Int16 e1Id, System.Int16 alarmCode, System.Int16 alarmData) {
            if ((this.m_OnE1AlarmDelegate != null)) {
                this.m_OnE1AlarmDelegate(card, e1Id, alarmCode, alarmData);
                return;
            }
        }
        
        /// <summary>
        /// Keyed by card with a single errorCode. No port is involved.
        /// </summary>
        public void OnErrorDetected(System.Int16 card, System.Int16 errorCode) {
            if ((this.m_OnErrorDetectedDelegate != null)) {
                this.m_OnErrorDetectedDelegate(card, errorCode);
                return;
            }
        }
        
        /// <summary>
        /// card, e1Id and response are forwarded in that order without decoding.
        /// </summary>
        public void OnE1FramerResponse(System.Int16 card, System.Int16 e1Id, System.Int16 response) {
            if ((this.m_OnE1FramerResponseDelegate != null)) {
                this.m_OnE1FramerResponseDelegate(card, e1Id, response);
                return;
            }
        }
        
        /// <summary>
        /// signalCode is forwarded unchanged. This class attaches no meaning to its values.
        /// </summary>
        public void OnAudioSignalDetected(System.Int16 port, System.Int16 signalCode) {
            if ((this.m_OnAudioSignalDetectedDelegate != null)) {
                this.m_OnAudioSignalDetectedDelegate(port, signalCode);
                return;
            }
        }
        
        /// <summary>
        /// Last of the two-argument forwarders, passing port and status through as received.
        /// </summary>
        public void OnSilenceDetected(System.Int16 port, System.Int16 status) {
            if ((this.m_OnSilenceDetectedDelegate != null)) {
                this.m_OnSilenceDetectedDelegate(port, status);
                return;
            }
        }
        
        /// <summary>
        /// Each assignment below sets the value the runtime already gives a new field: zero for the
        /// cookie and null for every delegate. A new sink therefore starts with no handlers. A
        /// field added later gets the same default without an entry here.
        /// </summary>
        internal _DvoicerlibEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_OnFlashDetectedDelegate = null;
            this.m_OnGSMTimeoutDelegate = null;
            this.m_OnGSMMessageDelegate = null;
            this.m_OnGSMSMSSentDelegate = null;
            this.m_OnGSMErrorDelegate = null;
            this.m_OnGSMSMSReceivedDelegate = null;
            this.m_OnGSMReadyDelegate = null;
            this.m_OnGSMSignalQualityDelegate = null;
            this.m_OnGSMReturnOKDelegate = null;
            this.m_OnGSMOtherCallDelegate = null;
            this.m_OnGSMMemoryDelegate = null;
            this.m_OnGSMMemoryFullDelegate = null;
            this.m_OnCallProgressTimeoutDelegate = null;
            this.m_OnMailBoxDetectedDelegate = null;
            this.m_OnGSMSIMDelegate = null;
            this.m_OnGSMSMSConfirmationDelegate = null;
            this.m_OnChannelDelegate = null;
            this.m_OnNameIDDelegate = null;
            this.m_OnTextDelegate = null;
            this.m_OnReverseChargingDelegate = null;
            this.m_OnErrorNodeConfigDelegate = null;
            this.m_OnISDNErrorDelegate = null;
            this.m_OnAfterHangUpDelegate = null;
            this.m_OnGSMUSSDReceivedDelegate = null;
            this.m_OnInfoReceivedDelegate = null;
            this.m_OnAfterPickupDelegate = null;
            this.m_OnBusyDetectedDelegate = null;
            this.m_OnAfterDialDelegate = null;
            this.m_OnRingDetectedDelegate = null;
            this.m_OnLineReadyDelegate = null;
            this.m_OnLineOffDelegate = null;
            this.m_OnCallingDelegate = null;
            this.m_OnDialToneDetectedDelegate = null;
            this.m_OnDigitDetectedDelegate = null;
            this.m_OnAnswerDetectedDelegate = null;
            this.m_OnDigitsReceivedDelegate = null;
            this.m_OnFaxDetectedDelegate = null;
            this.m_OnAfterFlashDelegate = null;
            this.m_OnPlayStopDelegate = null;
            this.m_OnE1StateChangeDelegate = null;
            this.m_OnE1GroupBDelegate = null;
            this.m_OnPlayStartDelegate = null;
            this.m_OnMenuDelegate = null;
            this.m_OnPromptDelegate = null;
            this.m_OnR2ReceivedDelegate = null;
            this.m_OnCallerIDDelegate = null;
            this.m_OnRecordStartDelegate = null;
            this.m_OnRecordStopDelegate = null;
            this.m_OnRecordingDelegate = null;
            this.m_OnCallStateChangeDelegate = null;
            this.m_OnAfterMakeCallDelegate = null;
            this.m_OnLoggerEventDelegate = null;
            this.m_OnE1AlarmDelegate = null;
            this.m_OnErrorDetectedDelegate = null;
            this.m_OnE1FramerResponseDelegate = null;
            this.m_OnAudioSignalDetectedDelegate = null;
            this.m_OnSilenceDetectedDelegate = null;
        }
    }
}
