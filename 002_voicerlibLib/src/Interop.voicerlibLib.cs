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
        /// Every event method follows one pattern: read the field, test it for null, then invoke it
        /// with the arguments unchanged. If the field is cleared on another thread between the test
        /// and the call, the invocation can throw NullReferenceException. Reading the field into a
        /// local first would remove that window.
        /// </summary>
        public void OnFlashDetected(System.Int16 a) {
            if ((this.m_OnFlashDetectedDelegate != null)) {
                // The handler runs on the thread the component raises the event on. An exception
                // thrown here propagates back into the COM caller instead of being caught in this
                // sink.
                this.m_OnFlashDetectedDelegate(a);
                // The return adds no behaviour, because the method ends right after the if block.
                return;
            }
        }
        
        /// <summary>
        /// Two-argument events pass both Int16 values through in the same order they arrive from
        /// COM. The code gives no meaning to either value, so their interpretation belongs entirely
        /// to the attached handler.
        /// </summary>
        public void OnGSMTimeout(System.Int16 a, System.Int16 b) {
            if ((this.m_OnGSMTimeoutDelegate != null)) {
                this.m_OnGSMTimeoutDelegate(a, b);
                return;
            }
        }
        
        public void OnGSMMessage(System.Int16 a, System.Int16 b) {
            if ((this.m_OnGSMMessageDelegate != null)) {
                this.m_OnGSMMessageDelegate(a, b);
                return;
            }
        }
        
        public void OnGSMSMSSent(System.Int16 a) {
            if ((this.m_OnGSMSMSSentDelegate != null)) {
                this.m_OnGSMSMSSentDelegate(a);
                return;
            }
        }
        
        public void OnGSMError(System.Int16 a, System.Int16 b) {
            if ((this.m_OnGSMErrorDelegate != null)) {
                this.m_OnGSMErrorDelegate(a, b);
                return;
            }
        }
        
        public void OnGSMSMSReceived(System.Int16 a) {
            if ((this.m_OnGSMSMSReceivedDelegate != null)) {
                this.m_OnGSMSMSReceivedDelegate(a);
                return;
            }
        }
        
        public void OnGSMReady(System.Int16 a, System.Int16 b) {
            if ((this.m_OnGSMReadyDelegate != null)) {
                this.m_OnGSMReadyDelegate(a, b);
                return;
            }
        }
        
        public void OnGSMSignalQuality(System.Int16 a) {
            if ((this.m_OnGSMSignalQualityDelegate != null)) {
                this.m_OnGSMSignalQualityDelegate(a);
                return;
            }
        }
        
        public void OnGSMReturnOK(System.Int16 a, System.Int16 b) {
            if ((this.m_OnGSMReturnOKDelegate != null)) {
                this.m_OnGSMReturnOKDelegate(a, b);
                return;
            }
        }
        
        public void OnGSMOtherCall(System.Int16 a) {
            if ((this.m_OnGSMOtherCallDelegate != null)) {
                this.m_OnGSMOtherCallDelegate(a);
                return;
            }
        }
        
        public void OnGSMMemory(System.Int16 a) {
            if ((this.m_OnGSMMemoryDelegate != null)) {
                this.m_OnGSMMemoryDelegate(a);
                return;
            }
        }
        
        public void OnGSMMemoryFull(System.Int16 a) {
            if ((this.m_OnGSMMemoryFullDelegate != null)) {
                this.m_OnGSMMemoryFullDelegate(a);
                return;
            }
        }
        
        public void OnCallProgressTimeout(System.Int16 a) {
            if ((this.m_OnCallProgressTimeoutDelegate != null)) {
                this.m_OnCallProgressTimeoutDelegate(a);
                return;
            }
        }
        
        public void OnMailBoxDetected(System.Int16 a, System.Int16 b) {
            if ((this.m_OnMailBoxDetectedDelegate != null)) {
                this.m_OnMailBoxDetectedDelegate(a, b);
                return;
            }
        }
        
        public void OnGSMSIM(System.Int16 a, System.Int16 b) {
            if ((this.m_OnGSMSIMDelegate != null)) {
                this.m_OnGSMSIMDelegate(a, b);
                return;
            }
        }
        
        public void OnGSMSMSConfirmation(System.Int16 a) {
            if ((this.m_OnGSMSMSConfirmationDelegate != null)) {
                this.m_OnGSMSMSConfirmationDelegate(a);
                return;
            }
        }
        
        public void OnChannel(System.Int16 a, System.Int16 b) {
            if ((this.m_OnChannelDelegate != null)) {
                this.m_OnChannelDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// The string argument is passed to the handler exactly as marshalled from COM. This sink
        /// does not check it, so the handler has to cope with null or empty text.
        /// </summary>
        public void OnNameID(System.Int16 a, string b) {
            if ((this.m_OnNameIDDelegate != null)) {
                this.m_OnNameIDDelegate(a, b);
                return;
            }
        }
        
        public void OnText(System.Int16 a) {
            if ((this.m_OnTextDelegate != null)) {
                this.m_OnTextDelegate(a);
                return;
            }
        }
        
        public void OnReverseCharging(System.Int16 a) {
            if ((this.m_OnReverseChargingDelegate != null)) {
                this.m_OnReverseChargingDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// All four Int16 values are forwarded positionally. Reordering the parameters here or in
        /// the delegate type would silently swap their meanings, because every argument has the
        /// same type and no compiler error would result.
        /// </summary>
        public void OnErrorNodeConfig(System.Int16 a, System.Int16 b, System.Int16 c, System.Int16 d) {
            if ((this.m_OnErrorNodeConfigDelegate != null)) {
                this.m_OnErrorNodeConfigDelegate(a, b, c, d);
                return;
            }
        }
        
        /// <summary>
        /// The three Int16 values are forwarded in their original positions, and the same rule
        /// about reordering applies.
        /// </summary>
        public void OnISDNError(System.Int16 a, System.Int16 b, System.Int16 c) {
            if ((this.m_OnISDNErrorDelegate != null)) {
                this.m_OnISDNErrorDelegate(a, b, c);
                return;
            }
        }
        
        public void OnAfterHangUp(System.Int16 a) {
            if ((this.m_OnAfterHangUpDelegate != null)) {
                this.m_OnAfterHangUpDelegate(a);
                return;
            }
        }
        
        public void OnGSMUSSDReceived(System.Int16 a) {
            if ((this.m_OnGSMUSSDReceivedDelegate != null)) {
                this.m_OnGSMUSSDReceivedDelegate(a);
                return;
            }
        }
        
        public void OnInfoReceived(System.Int16 a, System.Int16 b, System.Int16 c) {
            if ((this.m_OnInfoReceivedDelegate != null)) {
                this.m_OnInfoReceivedDelegate(a, b, c);
                return;
            }
        }
        
        public void OnAfterPickup(System.Int16 a) {
            if ((this.m_OnAfterPickupDelegate != null)) {
                this.m_OnAfterPickupDelegate(a);
                return;
            }
        }
        
        public void OnBusyDetected(System.Int16 a) {
            if ((this.m_OnBusyDetectedDelegate != null)) {
                this.m_OnBusyDetectedDelegate(a);
                return;
            }
        }
        
        public void OnAfterDial(System.Int16 a) {
            if ((this.m_OnAfterDialDelegate != null)) {
                this.m_OnAfterDialDelegate(a);
                return;
            }
        }
        
        public void OnRingDetected(System.Int16 a) {
            if ((this.m_OnRingDetectedDelegate != null)) {
                this.m_OnRingDetectedDelegate(a);
                return;
            }
        }
        
        public void OnLineReady(System.Int16 a) {
            if ((this.m_OnLineReadyDelegate != null)) {
                this.m_OnLineReadyDelegate(a);
                return;
            }
        }
        
        public void OnLineOff(System.Int16 a) {
            if ((this.m_OnLineOffDelegate != null)) {
                this.m_OnLineOffDelegate(a);
                return;
            }
        }
        
        public void OnCalling(System.Int16 a) {
            if ((this.m_OnCallingDelegate != null)) {
                this.m_OnCallingDelegate(a);
                return;
            }
        }
        
        public void OnDialToneDetected(System.Int16 a) {
            if ((this.m_OnDialToneDetectedDelegate != null)) {
                this.m_OnDialToneDetectedDelegate(a);
                return;
            }
        }
        
        public void OnDigitDetected(System.Int16 a, System.Int16 b) {
            if ((this.m_OnDigitDetectedDelegate != null)) {
                this.m_OnDigitDetectedDelegate(a, b);
                return;
            }
        }
        
        public void OnAnswerDetected(System.Int16 a, System.Int16 b) {
            if ((this.m_OnAnswerDetectedDelegate != null)) {
                this.m_OnAnswerDetectedDelegate(a, b);
                return;
            }
        }
        
        public void OnDigitsReceived(System.Int16 a, System.Int16 b) {
            if ((this.m_OnDigitsReceivedDelegate != null)) {
                this.m_OnDigitsReceivedDelegate(a, b);
                return;
            }
        }
        
        public void OnFaxDetected(System.Int16 a) {
            if ((this.m_OnFaxDetectedDelegate != null)) {
                this.m_OnFaxDetectedDelegate(a);
                return;
            }
        }
        
        public void OnAfterFlash(System.Int16 a) {
            if ((this.m_OnAfterFlashDelegate != null)) {
                this.m_OnAfterFlashDelegate(a);
                return;
            }
        }
        
        public void OnPlayStop(System.Int16 a, System.Int16 b) {
            if ((this.m_OnPlayStopDelegate != null)) {
                this.m_OnPlayStopDelegate(a, b);
                return;
            }
        }
        
        public void OnE1StateChange(System.Int16 a, System.Int16 b) {
            if ((this.m_OnE1StateChangeDelegate != null)) {
                this.m_OnE1StateChangeDelegate(a, b);
                return;
            }
        }
        
        public void OnE1GroupB(System.Int16 a, System.Int16 b) {
            if ((this.m_OnE1GroupBDelegate != null)) {
                this.m_OnE1GroupBDelegate(a, b);
                return;
            }
        }
        
        public void OnPlayStart(System.Int16 a) {
            if ((this.m_OnPlayStartDelegate != null)) {
                this.m_OnPlayStartDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// The string sits in the middle of the argument list, between two Int16 values. The
        /// delegate must keep this exact order to match the COM interface signature.
        /// </summary>
        public void OnMenu(System.Int16 a, string b, System.Int16 c) {
            if ((this.m_OnMenuDelegate != null)) {
                this.m_OnMenuDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// The argument order matches OnMenu: Int16, string, Int16.
        /// </summary>
        public void OnPrompt(System.Int16 a, string b, System.Int16 c) {
            if ((this.m_OnPromptDelegate != null)) {
                this.m_OnPromptDelegate(a, b, c);
                return;
            }
        }
        
        public void OnR2Received(System.Int16 a, System.Int16 b) {
            if ((this.m_OnR2ReceivedDelegate != null)) {
                this.m_OnR2ReceivedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// The caller text is forwarded without any trimming or validation, and a null or empty
        /// value reaches the handler unchanged.
        /// </summary>
        public void OnCallerID(System.Int16 a, string b) {
            if ((this.m_OnCallerIDDelegate != null)) {
                this.m_OnCallerIDDelegate(a, b);
                return;
            }
        }
        
        public void OnRecordStart(System.Int16 a) {
            if ((this.m_OnRecordStartDelegate != null)) {
                this.m_OnRecordStartDelegate(a);
                return;
            }
        }
        
        public void OnRecordStop(System.Int16 a, System.Int16 b) {
            if ((this.m_OnRecordStopDelegate != null)) {
                this.m_OnRecordStopDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// This is the only event whose second argument is an int rather than Int16. The delegate
        /// type must use int as well, or the signature will no longer match the COM interface.
        /// </summary>
        public void OnRecording(System.Int16 a, int b) {
            if ((this.m_OnRecordingDelegate != null)) {
                this.m_OnRecordingDelegate(a, b);
                return;
            }
        }
        
        public void OnCallStateChange(System.Int16 a, System.Int16 b) {
            if ((this.m_OnCallStateChangeDelegate != null)) {
                this.m_OnCallStateChangeDelegate(a, b);
                return;
            }
        }
        
        public void OnAfterMakeCall(System.Int16 a, System.Int16 b) {
            if ((this.m_OnAfterMakeCallDelegate != null)) {
                this.m_OnAfterMakeCallDelegate(a, b);
                return;
            }
        }
        
        public void OnLoggerEvent(System.Int16 a, System.Int16 b) {
            if ((this.m_OnLoggerEventDelegate != null)) {
                this.m_OnLoggerEventDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// The four Int16 values are forwarded positionally, like OnErrorNodeConfig.
        /// </summary>
        public void OnE1Alarm(System.Int16 a, System.Int16 b, System.Int16 c, System.Int16 d) {
            if ((this.m_OnE1AlarmDelegate != null)) {
                this.m_OnE1AlarmDelegate(a, b, c, d);
                return;
            }
        }
        
        public void OnErrorDetected(System.Int16 a, System.Int16 b) {
            if ((this.m_OnErrorDetectedDelegate != null)) {
                this.m_OnErrorDetectedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// The three Int16 values are forwarded positionally.
        /// </summary>
        public void OnE1FramerResponse(System.Int16 a, System.Int16 b, System.Int16 c) {
            if ((this.m_OnE1FramerResponseDelegate != null)) {
                this.m_OnE1FramerResponseDelegate(a, b, c);
                return;
            }
        }
        
        public void OnAudioSignalDetected(System.Int16 a, System.Int16 b) {
            if ((this.m_OnAudioSignalDetectedDelegate != null)) {
                this.m_OnAudioSignalDetectedDelegate(a, b);
                return;
            }
        }
        
        public void OnSilenceDetected(System.Int16 a, System.Int16 b) {
            if ((this.m_OnSilenceDetectedDelegate != null)) {
                this.m_OnSilenceDetectedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// The constructor is internal, so only code in this assembly can create the sink. It
        /// starts with a zero cookie and no handlers, meaning every event is ignored until a
        /// delegate is assigned. The explicit null assignments only restate the CLR defaults.
        /// </summary>
        internal _DvoicerlibEvents_SinkHelper() {
            // Zero is the starting value before any connection exists, and it is the value a
            // caller can test to tell whether this sink was ever advised.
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
