/*
 * Wraps a COM board object in a Windows Forms control so forms can call it and subscribe to its
 * events in the usual .NET way. The constructor creates the board object from ProgId, fills a sink
 * helper with one delegate per board event, and advises that sink on the board's event connection
 * point. From then on, every board callback reaches the matching public event with this control as
 * sender. Each public property and method is a one-line pass-through to the same ocx instance and
 * returns its value unchanged. The two single-argument text readers go through ReadText, which
 * lends the board a temporary unmanaged buffer and turns what was written there into a managed
 * string.
 */
namespace AxvoicerlibLib
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;
    using System.Windows.Forms;

    /// <summary>
    /// The voicerlib control as the forms hold it. The board object comes from CreateObject with
    /// the control's ProgId; every member is handed on to it, and its events come back through a
    /// SinkHelper advised on its connection point and are raised here with this control as sender.
    /// </summary>
    public class Axvoicerlib : Control, ISupportInitialize
    {
        /// <summary>
        /// CreateObject looks this ProgID up in the registry to find the COM class to create, so
        /// the constructor throws, and no control is produced, when nothing is registered under it.
        /// </summary>
        public const string ProgId = "voicerlib.voicerlibCtrl.1";

        /// <summary>
        /// Assigned only in the constructor and never replaced; every member below dereferences it
        /// without a null check, so once construction succeeds it is the one board object this
        /// control talks to for its whole life.
        /// </summary>
        private voicerlibLib._Dvoicerlib ocx;
        /// <summary>
        /// Kept in a field so the delegates the board calls and the connection cookie stored in
        /// sink.m_dwCookie stay reachable together for as long as the control exists.
        /// </summary>
        private voicerlibLib._DvoicerlibEvents_SinkHelper sink;

        /// <summary>
        /// One public event per board event, each null until something subscribes. While an event
        /// is null, its board callback is dropped: the null-conditional Invoke in the constructor
        /// skips evaluating its argument, so no event object is even allocated.
        /// </summary>
        public event _DvoicerlibEvents_OnFlashDetectedEventHandler OnFlashDetected;
        public event _DvoicerlibEvents_OnGSMTimeoutEventHandler OnGSMTimeout;
        public event _DvoicerlibEvents_OnGSMMessageEventHandler OnGSMMessage;
        public event _DvoicerlibEvents_OnGSMSMSSentEventHandler OnGSMSMSSent;
        public event _DvoicerlibEvents_OnGSMErrorEventHandler OnGSMError;
        public event _DvoicerlibEvents_OnGSMSMSReceivedEventHandler OnGSMSMSReceived;
        public event _DvoicerlibEvents_OnGSMReadyEventHandler OnGSMReady;
        public event _DvoicerlibEvents_OnGSMSignalQualityEventHandler OnGSMSignalQuality;
        public event _DvoicerlibEvents_OnGSMReturnOKEventHandler OnGSMReturnOK;
        public event _DvoicerlibEvents_OnGSMOtherCallEventHandler OnGSMOtherCall;
        public event _DvoicerlibEvents_OnGSMMemoryEventHandler OnGSMMemory;
        public event _DvoicerlibEvents_OnGSMMemoryFullEventHandler OnGSMMemoryFull;
        public event _DvoicerlibEvents_OnCallProgressTimeoutEventHandler OnCallProgressTimeout;
        public event _DvoicerlibEvents_OnMailBoxDetectedEventHandler OnMailBoxDetected;
        public event _DvoicerlibEvents_OnGSMSIMEventHandler OnGSMSIM;
        public event _DvoicerlibEvents_OnGSMSMSConfirmationEventHandler OnGSMSMSConfirmation;
        public event _DvoicerlibEvents_OnChannelEventHandler OnChannel;
        public event _DvoicerlibEvents_OnNameIDEventHandler OnNameID;
        public event _DvoicerlibEvents_OnTextEventHandler OnText;
        public event _DvoicerlibEvents_OnReverseChargingEventHandler OnReverseCharging;
        public event _DvoicerlibEvents_OnErrorNodeConfigEventHandler OnErrorNodeConfig;
        public event _DvoicerlibEvents_OnISDNErrorEventHandler OnISDNError;
        public event _DvoicerlibEvents_OnAfterHangUpEventHandler OnAfterHangUp;
        public event _DvoicerlibEvents_OnGSMUSSDReceivedEventHandler OnGSMUSSDReceived;
        public event _DvoicerlibEvents_OnInfoReceivedEventHandler OnInfoReceived;
        public event _DvoicerlibEvents_OnAfterPickupEventHandler OnAfterPickup;
        public event _DvoicerlibEvents_OnBusyDetectedEventHandler OnBusyDetected;
        public event _DvoicerlibEvents_OnAfterDialEventHandler OnAfterDial;
        public event _DvoicerlibEvents_OnRingDetectedEventHandler OnRingDetected;
        public event _DvoicerlibEvents_OnLineReadyEventHandler OnLineReady;
        public event _DvoicerlibEvents_OnLineOffEventHandler OnLineOff;
        public event _DvoicerlibEvents_OnCallingEventHandler OnCalling;
        public event _DvoicerlibEvents_OnDialToneDetectedEventHandler OnDialToneDetected;
        public event _DvoicerlibEvents_OnDigitDetectedEventHandler OnDigitDetected;
        public event _DvoicerlibEvents_OnAnswerDetectedEventHandler OnAnswerDetected;
        public event _DvoicerlibEvents_OnDigitsReceivedEventHandler OnDigitsReceived;
        public event _DvoicerlibEvents_OnFaxDetectedEventHandler OnFaxDetected;
        public event _DvoicerlibEvents_OnAfterFlashEventHandler OnAfterFlash;
        public event _DvoicerlibEvents_OnPlayStopEventHandler OnPlayStop;
        public event _DvoicerlibEvents_OnE1StateChangeEventHandler OnE1StateChange;
        public event _DvoicerlibEvents_OnE1GroupBEventHandler OnE1GroupB;
        public event _DvoicerlibEvents_OnPlayStartEventHandler OnPlayStart;
        public event _DvoicerlibEvents_OnMenuEventHandler OnMenu;
        public event _DvoicerlibEvents_OnPromptEventHandler OnPrompt;
        public event _DvoicerlibEvents_OnR2ReceivedEventHandler OnR2Received;
        public event _DvoicerlibEvents_OnCallerIDEventHandler OnCallerID;
        public event _DvoicerlibEvents_OnRecordStartEventHandler OnRecordStart;
        public event _DvoicerlibEvents_OnRecordStopEventHandler OnRecordStop;
        public event _DvoicerlibEvents_OnRecordingEventHandler OnRecording;
        public event _DvoicerlibEvents_OnCallStateChangeEventHandler OnCallStateChange;
        public event _DvoicerlibEvents_OnAfterMakeCallEventHandler OnAfterMakeCall;
        public event _DvoicerlibEvents_OnLoggerEventEventHandler OnLoggerEvent;
        public event _DvoicerlibEvents_OnE1AlarmEventHandler OnE1Alarm;
        public event _DvoicerlibEvents_OnErrorDetectedEventHandler OnErrorDetected;
        public event _DvoicerlibEvents_OnE1FramerResponseEventHandler OnE1FramerResponse;
        public event _DvoicerlibEvents_OnAudioSignalDetectedEventHandler OnAudioSignalDetected;
        public event _DvoicerlibEvents_OnSilenceDetectedEventHandler OnSilenceDetected;

        /// <summary>
        /// The order of steps matters here. The board object must exist before its connection point
        /// can be looked up, and every sink delegate is assigned before Advise, so the sink is
        /// complete from the moment the board holds it. Any failure along the way (an unregistered
        /// ProgId, a missing interface, no connection point) throws out of the constructor.
        /// </summary>
        public Axvoicerlib()
        {
            // Installs a Windows Forms synchronization context on the constructing thread only
            // when that thread has none, so a context already set there, such as the one a running
            // Forms message loop uses, is left in place.
            if (SynchronizationContext.Current == null)
                SynchronizationContext.SetSynchronizationContext(new WindowsFormsSynchronizationContext());
            // CreateObject instantiates the COM class by its ProgID, and the cast binds the result
            // to the _Dvoicerlib interface; the cast throws InvalidCastException if the created
            // object does not offer that interface.
            ocx = (voicerlibLib._Dvoicerlib)Microsoft.VisualBasic.Interaction.CreateObject(ProgId);
            // The sink helper is the object the board calls back into; its m_ delegate fields are
            // the hooks filled in below, and an unassigned one simply has no lambda to run.
            sink = new voicerlibLib._DvoicerlibEvents_SinkHelper();
            // Each board event is raised here with this control as sender and its argument object.
            sink.m_OnFlashDetectedDelegate = (port) => OnFlashDetected?.Invoke(this, new _DvoicerlibEvents_OnFlashDetectedEvent(port));
            // Lambda parameters mirror the sink's delegate signatures and go straight into the
            // argument object's constructor in the same order. For example, a timeout on port 3
            // with state 1 reaches subscribers as an OnGSMTimeout event whose argument was built
            // from (3, 1) and whose sender is this control.
            sink.m_OnGSMTimeoutDelegate = (port, state) => OnGSMTimeout?.Invoke(this, new _DvoicerlibEvents_OnGSMTimeoutEvent(port, state));
            sink.m_OnGSMMessageDelegate = (port, state) => OnGSMMessage?.Invoke(this, new _DvoicerlibEvents_OnGSMMessageEvent(port, state));
            sink.m_OnGSMSMSSentDelegate = (port) => OnGSMSMSSent?.Invoke(this, new _DvoicerlibEvents_OnGSMSMSSentEvent(port));
            sink.m_OnGSMErrorDelegate = (port, state) => OnGSMError?.Invoke(this, new _DvoicerlibEvents_OnGSMErrorEvent(port, state));
            sink.m_OnGSMSMSReceivedDelegate = (port) => OnGSMSMSReceived?.Invoke(this, new _DvoicerlibEvents_OnGSMSMSReceivedEvent(port));
            sink.m_OnGSMReadyDelegate = (port, state) => OnGSMReady?.Invoke(this, new _DvoicerlibEvents_OnGSMReadyEvent(port, state));
            sink.m_OnGSMSignalQualityDelegate = (port) => OnGSMSignalQuality?.Invoke(this, new _DvoicerlibEvents_OnGSMSignalQualityEvent(port));
            sink.m_OnGSMReturnOKDelegate = (port, state) => OnGSMReturnOK?.Invoke(this, new _DvoicerlibEvents_OnGSMReturnOKEvent(port, state));
            sink.m_OnGSMOtherCallDelegate = (port) => OnGSMOtherCall?.Invoke(this, new _DvoicerlibEvents_OnGSMOtherCallEvent(port));
            sink.m_OnGSMMemoryDelegate = (port) => OnGSMMemory?.Invoke(this, new _DvoicerlibEvents_OnGSMMemoryEvent(port));
            sink.m_OnGSMMemoryFullDelegate = (port) => OnGSMMemoryFull?.Invoke(this, new _DvoicerlibEvents_OnGSMMemoryFullEvent(port));
            sink.m_OnCallProgressTimeoutDelegate = (port) => OnCallProgressTimeout?.Invoke(this, new _DvoicerlibEvents_OnCallProgressTimeoutEvent(port));
            // Mailbox detection carries a status rather than a state, yet it is forwarded the same
            // way, port first.
            sink.m_OnMailBoxDetectedDelegate = (port, status) => OnMailBoxDetected?.Invoke(this, new _DvoicerlibEvents_OnMailBoxDetectedEvent(port, status));
            sink.m_OnGSMSIMDelegate = (port, state) => OnGSMSIM?.Invoke(this, new _DvoicerlibEvents_OnGSMSIMEvent(port, state));
            sink.m_OnGSMSMSConfirmationDelegate = (port) => OnGSMSMSConfirmation?.Invoke(this, new _DvoicerlibEvents_OnGSMSMSConfirmationEvent(port));
            // Unlike the port events, this one carries two ports, old then new, and they are
            // handed on in that order.
            sink.m_OnChannelDelegate = (oldPort, newPort) => OnChannel?.Invoke(this, new _DvoicerlibEvents_OnChannelEvent(oldPort, newPort));
            sink.m_OnNameIDDelegate = (port, name) => OnNameID?.Invoke(this, new _DvoicerlibEvents_OnNameIDEvent(port, name));
            sink.m_OnTextDelegate = (port) => OnText?.Invoke(this, new _DvoicerlibEvents_OnTextEvent(port));
            sink.m_OnReverseChargingDelegate = (port) => OnReverseCharging?.Invoke(this, new _DvoicerlibEvents_OnReverseChargingEvent(port));
            // Node-config and ISDN errors are keyed by card and span rather than a single port;
            // all their values pass through in the order the sink supplies them.
            sink.m_OnErrorNodeConfigDelegate = (card, span, alarmCode, alarmData) => OnErrorNodeConfig?.Invoke(this, new _DvoicerlibEvents_OnErrorNodeConfigEvent(card, span, alarmCode, alarmData));
            sink.m_OnISDNErrorDelegate = (card, span, errorCode) => OnISDNError?.Invoke(this, new _DvoicerlibEvents_OnISDNErrorEvent(card, span, errorCode));
            sink.m_OnAfterHangUpDelegate = (port) => OnAfterHangUp?.Invoke(this, new _DvoicerlibEvents_OnAfterHangUpEvent(port));
            sink.m_OnGSMUSSDReceivedDelegate = (port) => OnGSMUSSDReceived?.Invoke(this, new _DvoicerlibEvents_OnGSMUSSDReceivedEvent(port));
            // Info events carry a card with a code and data pair and no port at all.
            sink.m_OnInfoReceivedDelegate = (card, infoCode, infoData) => OnInfoReceived?.Invoke(this, new _DvoicerlibEvents_OnInfoReceivedEvent(card, infoCode, infoData));
            sink.m_OnAfterPickupDelegate = (port) => OnAfterPickup?.Invoke(this, new _DvoicerlibEvents_OnAfterPickupEvent(port));
            sink.m_OnBusyDetectedDelegate = (port) => OnBusyDetected?.Invoke(this, new _DvoicerlibEvents_OnBusyDetectedEvent(port));
            sink.m_OnAfterDialDelegate = (port) => OnAfterDial?.Invoke(this, new _DvoicerlibEvents_OnAfterDialEvent(port));
            sink.m_OnRingDetectedDelegate = (port) => OnRingDetected?.Invoke(this, new _DvoicerlibEvents_OnRingDetectedEvent(port));
            sink.m_OnLineReadyDelegate = (port) => OnLineReady?.Invoke(this, new _DvoicerlibEvents_OnLineReadyEvent(port));
            sink.m_OnLineOffDelegate = (port) => OnLineOff?.Invoke(this, new _DvoicerlibEvents_OnLineOffEvent(port));
            sink.m_OnCallingDelegate = (port) => OnCalling?.Invoke(this, new _DvoicerlibEvents_OnCallingEvent(port));
            sink.m_OnDialToneDetectedDelegate = (port) => OnDialToneDetected?.Invoke(this, new _DvoicerlibEvents_OnDialToneDetectedEvent(port));
            // The digit arrives together with its port, so one handler can serve every port by
            // reading the port from the argument.
            sink.m_OnDigitDetectedDelegate = (port, digit) => OnDigitDetected?.Invoke(this, new _DvoicerlibEvents_OnDigitDetectedEvent(port, digit));
            sink.m_OnAnswerDetectedDelegate = (port, answerType) => OnAnswerDetected?.Invoke(this, new _DvoicerlibEvents_OnAnswerDetectedEvent(port, answerType));
            sink.m_OnDigitsReceivedDelegate = (port, status) => OnDigitsReceived?.Invoke(this, new _DvoicerlibEvents_OnDigitsReceivedEvent(port, status));
            sink.m_OnFaxDetectedDelegate = (port) => OnFaxDetected?.Invoke(this, new _DvoicerlibEvents_OnFaxDetectedEvent(port));
            sink.m_OnAfterFlashDelegate = (port) => OnAfterFlash?.Invoke(this, new _DvoicerlibEvents_OnAfterFlashEvent(port));
            // Play and record stops both carry a stopStatus alongside the port; start events carry
            // the port alone.
            sink.m_OnPlayStopDelegate = (port, stopStatus) => OnPlayStop?.Invoke(this, new _DvoicerlibEvents_OnPlayStopEvent(port, stopStatus));
            sink.m_OnE1StateChangeDelegate = (port, state) => OnE1StateChange?.Invoke(this, new _DvoicerlibEvents_OnE1StateChangeEvent(port, state));
            sink.m_OnE1GroupBDelegate = (port, groupB) => OnE1GroupB?.Invoke(this, new _DvoicerlibEvents_OnE1GroupBEvent(port, groupB));
            sink.m_OnPlayStartDelegate = (port) => OnPlayStart?.Invoke(this, new _DvoicerlibEvents_OnPlayStartEvent(port));
            // Menu and prompt events each pass three values (port, the menu or prompt, and an
            // option) unchanged into their argument objects.
            sink.m_OnMenuDelegate = (port, menu, option) => OnMenu?.Invoke(this, new _DvoicerlibEvents_OnMenuEvent(port, menu, option));
            sink.m_OnPromptDelegate = (port, prompt, option) => OnPrompt?.Invoke(this, new _DvoicerlibEvents_OnPromptEvent(port, prompt, option));
            sink.m_OnR2ReceivedDelegate = (port, signal) => OnR2Received?.Invoke(this, new _DvoicerlibEvents_OnR2ReceivedEvent(port, signal));
            sink.m_OnCallerIDDelegate = (port, number) => OnCallerID?.Invoke(this, new _DvoicerlibEvents_OnCallerIDEvent(port, number));
            sink.m_OnRecordStartDelegate = (port) => OnRecordStart?.Invoke(this, new _DvoicerlibEvents_OnRecordStartEvent(port));
            sink.m_OnRecordStopDelegate = (port, stopStatus) => OnRecordStop?.Invoke(this, new _DvoicerlibEvents_OnRecordStopEvent(port, stopStatus));
            // Each recording callback hands on the elapsedTime value exactly as the board reports
            // it; nothing here converts units.
            sink.m_OnRecordingDelegate = (port, elapsedTime) => OnRecording?.Invoke(this, new _DvoicerlibEvents_OnRecordingEvent(port, elapsedTime));
            sink.m_OnCallStateChangeDelegate = (port, state) => OnCallStateChange?.Invoke(this, new _DvoicerlibEvents_OnCallStateChangeEvent(port, state));
            sink.m_OnAfterMakeCallDelegate = (port, status) => OnAfterMakeCall?.Invoke(this, new _DvoicerlibEvents_OnAfterMakeCallEvent(port, status));
            sink.m_OnLoggerEventDelegate = (port, loggerStatus) => OnLoggerEvent?.Invoke(this, new _DvoicerlibEvents_OnLoggerEventEvent(port, loggerStatus));
            // E1 alarms and framer responses are identified by card and e1Id instead of a port.
            sink.m_OnE1AlarmDelegate = (card, e1Id, alarmCode, alarmData) => OnE1Alarm?.Invoke(this, new _DvoicerlibEvents_OnE1AlarmEvent(card, e1Id, alarmCode, alarmData));
            // Error detection is keyed by card alone, with an error code and no port.
            sink.m_OnErrorDetectedDelegate = (card, errorCode) => OnErrorDetected?.Invoke(this, new _DvoicerlibEvents_OnErrorDetectedEvent(card, errorCode));
            sink.m_OnE1FramerResponseDelegate = (card, e1Id, response) => OnE1FramerResponse?.Invoke(this, new _DvoicerlibEvents_OnE1FramerResponseEvent(card, e1Id, response));
            sink.m_OnAudioSignalDetectedDelegate = (port, signalCode) => OnAudioSignalDetected?.Invoke(this, new _DvoicerlibEvents_OnAudioSignalDetectedEvent(port, signalCode));
            sink.m_OnSilenceDetectedDelegate = (port, status) => OnSilenceDetected?.Invoke(this, new _DvoicerlibEvents_OnSilenceDetectedEvent(port, status));

            // Receives the connection point for the board's event interface; it is used only for
            // Advise and is not kept afterwards.
            IConnectionPoint point;
            // The GUID is copied into a local because FindConnectionPoint takes it by ref, and a
            // property value such as Type.GUID cannot be passed by ref. On the next line, the cast
            // to IConnectionPointContainer throws if the board object does not expose connection
            // points. FindConnectionPoint is declared void, so a failing HRESULT comes back as an
            // exception rather than a null point.
            Guid events = typeof(voicerlibLib._DvoicerlibEvents).GUID;
            ((IConnectionPointContainer)ocx).FindConnectionPoint(ref events, out point);
            // Advise hands the sink to the board and returns a cookie identifying this connection,
            // written straight into sink.m_dwCookie so it stays with the sink. From this call on,
            // board events may arrive and run the lambdas assigned above.
            point.Advise(sink, out sink.m_dwCookie);
        }

        /// <summary>
        /// An auto-property: whatever is assigned is kept on this control and read back unchanged,
        /// and nothing in this class passes it to the board object.
        /// </summary>
        public AxHost.State OcxState { get; set; }

        /// <summary>
        /// Designer code brackets its property assignments with BeginInit and EndInit. Both are
        /// empty because the board object already exists once the constructor returns, so every
        /// member works right away.
        /// </summary>
        public void BeginInit() { }

        /// <summary>
        /// No deferred work runs here, so properties set between the two calls have already reached
        /// the board one by one, in the order they were assigned.
        /// </summary>
        public void EndInit() { }

        /// <summary>The board object itself, as AxHost gives it.</summary>
        public object GetOcx() { return ocx; }

        /// <summary>
        /// Every get and set goes to the board on each access, with no caching here; reading
        /// CardsCount twice asks the board twice and may give different answers if the board's
        /// state changes in between.
        /// </summary>
        public short CardsCount { get { return ocx.CardsCount; } }
        /// <summary>
        /// The setters write straight through to the board object, and the getter reads back
        /// whatever the board now reports, which need not be the string that was assigned.
        /// </summary>
        public string ConfigPath { get { return ocx.ConfigPath; } set { ocx.ConfigPath = value; } }
        public bool DriverEnabled { get { return ocx.DriverEnabled; } }
        public string DriverVersion { get { return ocx.DriverVersion; } }
        public string FirmwareVersion { get { return ocx.FirmwareVersion; } }
        public string StockSigPath { get { return ocx.StockSigPath; } set { ocx.StockSigPath = value; } }

        /// <summary>
        /// Every method below forwards its arguments in the same order and returns the board's
        /// result untouched. No returned code is inspected or translated here, so checking each
        /// result is left to the caller.
        /// </summary>
        public short AudioMonitor(short port, short enable) { return ocx.AudioMonitor(port, enable); }
        public short ClearDigits(short port) { return ocx.ClearDigits(port); }
        public short ConfigE1Thread(short port, short option, short value) { return ocx.ConfigE1Thread(port, option, value); }
        public short ConfigGSMThread(short port, short option, short value) { return ocx.ConfigGSMThread(port, option, value); }
        public short ConfigISDNThread(short card, short span, short option, short value) { return ocx.ConfigISDNThread(card, span, option, value); }
        public short CreateCallProgress(short port, string configFile) { return ocx.CreateCallProgress(port, configFile); }
        public short CreateE1Thread(short port) { return ocx.CreateE1Thread(port); }
        public short CreateGSMThread(short port) { return ocx.CreateGSMThread(port); }
        public short CreateISDNThread(short card, short span) { return ocx.CreateISDNThread(card, span); }
        public short CreateLoggerControl(short port, short mode) { return ocx.CreateLoggerControl(port, mode); }
        public short CreateLoggerVELRANEX(short port, short mode) { return ocx.CreateLoggerVELRANEX(port, mode); }
        public short DestroyCallProgress(short port) { return ocx.DestroyCallProgress(port); }
        public short DestroyE1Thread(short port) { return ocx.DestroyE1Thread(port); }
        public short DestroyGSMThread(short port) { return ocx.DestroyGSMThread(port); }
        public short DestroyISDNThread(short card, short span) { return ocx.DestroyISDNThread(card, span); }
        public short DestroyLoggerControl(short port) { return ocx.DestroyLoggerControl(port); }
        public short DestroyLoggerVELRANEX(short port) { return ocx.DestroyLoggerVELRANEX(port); }
        public short Dial(short port, string number, short delay, short supervision) { return ocx.Dial(port, number, delay, supervision); }
        public short DisableAnswerDetection(short port) { return ocx.DisableAnswerDetection(port); }
        public short DisableCallProgress(short port) { return ocx.DisableCallProgress(port); }
        public short DisableGSMThread(short port) { return ocx.DisableGSMThread(port); }
        public short DisableInputBuffer(short port) { return ocx.DisableInputBuffer(port); }
        public short DisableISDNThread(short card, short span) { return ocx.DisableISDNThread(card, span); }
        public short DisablePulseDetection(short port) { return ocx.DisablePulseDetection(port); }
        public short EnableAnswerDetection(short port) { return ocx.EnableAnswerDetection(port); }
        public short EnableCallProgress(short port, short cpType) { return ocx.EnableCallProgress(port, cpType); }
        /// <summary>
        /// EnableDebug takes an int flag set, unlike the short arguments almost everywhere else,
        /// and passes it through whole.
        /// </summary>
        public short EnableDebug(int flags) { return ocx.EnableDebug(flags); }
        public short EnableFSKDetection(short port, short enable, short callerIdMode) { return ocx.EnableFSKDetection(port, enable, callerIdMode); }
        public short EnableGSMThread(short port) { return ocx.EnableGSMThread(port); }
        public short EnableInputBuffer(short port, short mode) { return ocx.EnableInputBuffer(port, mode); }
        public short EnableISDNThread(short card, short span) { return ocx.EnableISDNThread(card, span); }
        public short EnablePulseDetection(short port, short sensitivity) { return ocx.EnablePulseDetection(port, sensitivity); }
        public short Flash(short port, short durationMs, short param3) { return ocx.Flash(port, durationMs, param3); }
        public short GenerateMF(short port, short mfType, short param3) { return ocx.GenerateMF(port, mfType, param3); }
        public short GetAbsolutePortNumber(short card, short channel) { return ocx.GetAbsolutePortNumber(card, channel); }
        public short GetAlarmStatus(short card) { return ocx.GetAlarmStatus(card); }
        public short GetBusyCause(short port) { return ocx.GetBusyCause(port); }
        /// <summary>
        /// The IntPtr forms write into memory the caller allocates and frees. Nothing here knows or
        /// checks that buffer's size, so the caller must make it large enough for what the board
        /// writes.
        /// </summary>
        public short GetCallerID(short port, IntPtr buffer) { return ocx.GetCallerID(port, buffer); }
        public short GetCardInfo(short card, IntPtr buffer) { return ocx.GetCardInfo(card, buffer); }
        public short GetCardInterface(short card) { return ocx.GetCardInterface(card); }
        public short GetCardPortsCount(short card) { return ocx.GetCardPortsCount(card); }
        public short GetCardsCount() { return ocx.GetCardsCount(); }
        public short GetCardType(short card) { return ocx.GetCardType(card); }
        /// <summary>
        /// The two timeouts are int rather than short, so a value such as 60000 passes through
        /// unchanged, where a short argument could hold at most 32767.
        /// </summary>
        public short GetDigits(short port, short maxDigits, string terminators, int timeoutMs, int interDigitTimeoutMs) { return ocx.GetDigits(port, maxDigits, terminators, timeoutMs, interDigitTimeoutMs); }
        public short GetE1Number(short port, IntPtr buffer) { return ocx.GetE1Number(port, buffer); }
        public short GetLibVersion(IntPtr buffer, short libType) { return ocx.GetLibVersion(buffer, libType); }
        public short GetLoggerCallType(short port) { return ocx.GetLoggerCallType(port); }
        public short GetNameID(short port, IntPtr buffer) { return ocx.GetNameID(port, buffer); }
        public short GetPortCardType(short port) { return ocx.GetPortCardType(port); }
        public short GetPortInterface(short port) { return ocx.GetPortInterface(port); }
        public short GetPortsCount() { return ocx.GetPortsCount(); }
        public short GetSpanAbsolute(short card, short span, short channel) { return ocx.GetSpanAbsolute(card, span, channel); }
        public short GetText(short port, IntPtr buffer) { return ocx.GetText(port, buffer); }
        public short GetVersion(short card) { return ocx.GetVersion(card); }
        public short GSMCallControl(short port, short action, short index) { return ocx.GSMCallControl(port, action, index); }
        public short GSMCheckSignalQuality(short port) { return ocx.GSMCheckSignalQuality(port); }
        public short GSMClearAllSMS(short port, short mode) { return ocx.GSMClearAllSMS(port, mode); }
        public short GSMDeleteSMS(short port, short index) { return ocx.GSMDeleteSMS(port, index); }
        public short GSMGetIndexList(short port, IntPtr buffer) { return ocx.GSMGetIndexList(port, buffer); }
        public short GSMGetLastCommand(short port, IntPtr buffer) { return ocx.GSMGetLastCommand(port, buffer); }
        public short GSMGetMemory(short port, IntPtr buffer) { return ocx.GSMGetMemory(port, buffer); }
        public short GSMGetMessage(short port, IntPtr buffer) { return ocx.GSMGetMessage(port, buffer); }
        public short GSMGetSignalQuality(short port, IntPtr buffer) { return ocx.GSMGetSignalQuality(port, buffer); }
        public short GSMGetSMS(short port, IntPtr buffer) { return ocx.GSMGetSMS(port, buffer); }
        public short GSMGetSMSConfirmation(short port, IntPtr buffer) { return ocx.GSMGetSMSConfirmation(port, buffer); }
        public short GSMGetUSSD(short port, IntPtr buffer) { return ocx.GSMGetUSSD(port, buffer); }
        public short GSMListSMS(short port, short listType) { return ocx.GSMListSMS(port, listType); }
        public short GSMReadAndDeleteSMS(short port, short index) { return ocx.GSMReadAndDeleteSMS(port, index); }
        public short GSMRestartPort(short port) { return ocx.GSMRestartPort(port); }
        public short GSMSendSMS(short port, string number, string message) { return ocx.GSMSendSMS(port, number, message); }
        public short HangUp(short port) { return ocx.HangUp(port); }
        public short IdleAbort(short port) { return ocx.IdleAbort(port); }
        /// <summary>
        /// The nine settings after port go through positionally, so callers must keep the exact
        /// order of the board's signature; nothing here names or validates them.
        /// </summary>
        public short IdleSettings(short port, bool p2, short p3, short p4, bool p5, bool p6, short p7, int p8, short p9, string p10) { return ocx.IdleSettings(port, p2, p3, p4, p5, p6, p7, p8, p9, p10); }
        public short IdleStart(short port) { return ocx.IdleStart(port); }
        /// <summary>
        /// IsPlaying and IsRecording return bool directly instead of a short code.
        /// </summary>
        public bool IsPlaying(short port) { return ocx.IsPlaying(port); }
        public bool IsRecording(short port) { return ocx.IsRecording(port); }
        public short PickUp(short port, short signalling) { return ocx.PickUp(port, signalling); }
        public short PlayCardinal(short port, string value, string terminators, short param4) { return ocx.PlayCardinal(port, value, terminators, param4); }
        public short PlayCurrency(short port, string value, string terminators, short speechType) { return ocx.PlayCurrency(port, value, terminators, speechType); }
        public short PlayDate(short port, string value, string format, string terminators, short speechType) { return ocx.PlayDate(port, value, format, terminators, speechType); }
        public short PlayFile(short port, string fileName, string terminators, short param4) { return ocx.PlayFile(port, fileName, terminators, param4); }
        public short PlayNumber(short port, string value, string terminators, short param4) { return ocx.PlayNumber(port, value, terminators, param4); }
        public short PlayTime(short port, string value, string terminators, short speechType) { return ocx.PlayTime(port, value, terminators, speechType); }
        public short ReadDigits(short port, IntPtr buffer) { return ocx.ReadDigits(port, buffer); }
        public short RecordFile(short port, string fileName, string terminators) { return ocx.RecordFile(port, fileName, terminators); }
        /// <summary>
        /// Both code-to-text methods write into a caller-supplied buffer like the other IntPtr
        /// forms; none of them goes through ReadText.
        /// </summary>
        public short ReturnCodeToString(short code, IntPtr buffer) { return ocx.ReturnCodeToString(code, buffer); }
        public short ReturnCodeToStringCauseBusy(short code, IntPtr buffer) { return ocx.ReturnCodeToStringCauseBusy(code, buffer); }
        public short SendISDNCommand(short port, short command) { return ocx.SendISDNCommand(port, command); }
        public short SendR2Command(short port, short command) { return ocx.SendR2Command(port, command); }
        public short SetAlarmMode(short card, short mode) { return ocx.SetAlarmMode(card, mode); }
        public short SetCardDetections(short card, short detection, short frequency, short param4) { return ocx.SetCardDetections(card, detection, frequency, param4); }
        public short SetCardSyncMode(short card, short mode) { return ocx.SetCardSyncMode(card, mode); }
        /// <summary>
        /// The arguments are forwarded as given; whether a detectionType value is valid for this
        /// port is not checked here.
        /// </summary>
        public short SetDetectionType(short port, short detectionType, short enable) { return ocx.SetDetectionType(port, detectionType, enable); }
        public short SetDigitFrequency(short p1, short p2, short p3, short digit, short frequency) { return ocx.SetDigitFrequency(p1, p2, p3, digit, frequency); }
        public short SetE1CRC4Option(short card, short span, short enable) { return ocx.SetE1CRC4Option(card, span, enable); }
        public short SetGSMMode(short mode) { return ocx.SetGSMMode(mode); }
        public short SetNameID(short port, string name) { return ocx.SetNameID(port, name); }
        public short SetPlayFormat(short port, short format) { return ocx.SetPlayFormat(port, format); }
        public short SetPortID(short port, string id) { return ocx.SetPortID(port, id); }
        public short SetRecordFormat(short port, short format) { return ocx.SetRecordFormat(port, format); }
        public short SetRecordGain(short port, short gain) { return ocx.SetRecordGain(port, gain); }
        public short SetSilenceThreshold(short port, short threshold) { return ocx.SetSilenceThreshold(port, threshold); }
        public short SetText(short card, string text) { return ocx.SetText(card, text); }
        public short SetTwist(short port, short twist1, short twist2) { return ocx.SetTwist(port, twist1, twist2); }
        /// <summary>
        /// Start and shutdown are forwarded like any other call, and this control imposes no order
        /// between them or with the other members.
        /// </summary>
        public short ShutdownVoicerLib() { return ocx.ShutdownVoicerLib(); }
        public short StartVoicerLib() { return ocx.StartVoicerLib(); }
        public short StopPlayFile(short port) { return ocx.StopPlayFile(port); }
        public short StopRecordFile(short port) { return ocx.StopRecordFile(port); }
        public short TxRxMixEnable(short port, short enable) { return ocx.TxRxMixEnable(port, enable); }
        // The one-argument forms give the text that the two-argument forms write into a buffer.
        public string GetCallerID(short port) { return ReadText(buffer => ocx.GetCallerID(port, buffer)); }
        /// <summary>
        /// Same pattern as GetCallerID(short): the lambda captures port, and ReadText supplies the
        /// buffer, so the caller never handles unmanaged memory.
        /// </summary>
        public string GetE1Number(short port) { return ReadText(buffer => ocx.GetE1Number(port, buffer)); }

        /// <summary>
        /// Lends the get callback a fresh unmanaged buffer, converts what was written there to a
        /// managed string, and always frees the buffer afterwards. The callback's short result is
        /// ignored.
        /// </summary>
        private static string ReadText(Func<IntPtr, short> get)
        {
            // The buffer is 300 bytes and is not cleared first; its size is fixed here and not
            // passed to the board.
            IntPtr buffer = Marshal.AllocHGlobal(300);
            // PtrToStringAnsi reads up to the first zero byte and copies into a new managed
            // string, so freeing the buffer afterwards leaves the result intact. For example, if
            // the board writes the bytes for "555" followed by a zero, the result is "555". The
            // finally block frees the buffer even when get or the conversion throws.
            try { get(buffer); return Marshal.PtrToStringAnsi(buffer); }
            finally { Marshal.FreeHGlobal(buffer); }
        }
    }
}
