// Stand-in for the telephony boards and their driver (analog VB0408, E1 boards, the 4-port GSM
// board). No board is in this machine: this class keeps the state a board keeps and answers each
// command with its own outcome; what comes from the line is read from standard input, one line
// each (see Line). Which boards are present comes from VOICERLIB_CARDS, a comma list of models.
namespace voicerlibStub
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Text;
    using System.Threading;
    using System.Threading.Tasks;
    using voicerlibLib;

    [ProgId("voicerlib.voicerlibCtrl.1"), ComVisible(true)]
    public class Board : _Dvoicerlib, IConnectionPointContainer, IConnectionPoint
    {
        public const short NotStarted = 1101, InvalidPort = 1106, InvalidCard = 1107, AlreadyStarted = 1108, InvalidSpan = 1109,
            FileNotFound = 1110, NotRunning = 1111, NoSms = 1112, NoCards = 1025;

        private static readonly Dictionary<string, short[]> Models = new Dictionary<string, short[]>
        {   // model: type code, ports, interface (1 = E1, 2 = GSM)
            { "VB0408PCI", new short[] { (short)pvCardType.cpVB0408PCI, 8, 0 } },
            { "VB0408PCIe", new short[] { (short)pvCardType.cpVB0408PCIe, 8, 0 } },
            { "VB0404GSM", new short[] { 0x0404, 4, 2 } },
            { "VB6060PCI", new short[] { 0x4640, 60, 1 } },
            { "VB6060PCIe", new short[] { 0x4E01, 60, 1 } },
            { "VB3030PCI", new short[] { 0x4A00, 30, 1 } },
            { "VB3030PCIe", new short[] { 0x5001, 30, 1 } },
            { "VB1200PCIe", new short[] { 0x5A02, 120, 1 } },
        };

        private class Port
        {
            public short Card;
            public bool Playing, Recording, Collecting, InputBuffer, Gsm, Confirm, FskOff;
            public int Play, Collect;
            public string PlayTerminators = "", RecordTerminators = "", Terminators = "", RecordPath;
            public short MaxDigits, RecordFormat;
            public DateTime RecordStart;
            public StringBuilder Digits = new StringBuilder();
            public SortedDictionary<short, string> Sms = new SortedDictionary<short, string>();
            public Dictionary<string, string> Text = new Dictionary<string, string>();
        }

        private static Board current;
        private static Thread reader;
        private readonly SynchronizationContext context;
        private readonly Dictionary<int, _DvoicerlibEvents> sinks = new Dictionary<int, _DvoicerlibEvents>();
        private readonly List<short[]> cards = new List<short[]>();
        private readonly List<Port> ports = new List<Port> { null };
        private readonly Dictionary<string, short> alarms = new Dictionary<string, short>();
        private int nextCookie;

        public Board()
        {
            context = SynchronizationContext.Current ?? new SynchronizationContext();
            foreach (string model in (Environment.GetEnvironmentVariable("VOICERLIB_CARDS") ?? "").Split(','))
                if (Models.ContainsKey(model.Trim()))
                    cards.Add(Models[model.Trim()]);
            for (short card = 1; card <= cards.Count; card++)
                for (int i = 0; i < cards[card - 1][1]; i++)
                    ports.Add(new Port { Card = card });
            current = this;
            if (reader == null)
            {
                reader = new Thread(ReadStandardInput) { IsBackground = true };
                reader.Start();
            }
        }

        private static void ReadStandardInput()
        {
            try
            {
                string read;
                while ((read = Console.In.ReadLine()) != null)
                {
                    Board board = current;
                    string line = read;
                    board.context.Post(_ =>
                    {
                        try { board.Line(line); }
                        catch (Exception ex) when (ex is FormatException || ex is OverflowException)
                        {
                            Console.Error.WriteLine("Linha ignorada: " + line);
                        }
                    }, null);
                }
            }
            catch (IOException) { }
        }

        /// <summary>
        /// One line from the line side: an event with its arguments in the event's order
        /// ("OnRingDetected 1", "OnCallerID 1 1133334444", "OnE1Alarm 1 1 16 1"); "Digits 1 12#"
        /// for digits arriving on a port; "SMS 1 text" to put an SMS into a port's memory; or the
        /// name of a Get… text call with a port and the text it returns next ("GetE1Number 1 4000").
        /// </summary>
        public void Line(string line)
        {
            string[] words = line.Trim().Split(new[] { ' ' }, 3, StringSplitOptions.RemoveEmptyEntries);
            if (words.Length < 2)
                throw new FormatException();
            short port = short.Parse(words[1]);
            string text = words.Length > 2 ? words[2] : "";
            if (words[0] == "Digits")
                foreach (char digit in text)
                    Line("OnDigitDetected " + port + " " + (int)digit);
            else if (words[0] == "SMS")
            {
                short index = 1;
                while (At(port).Sms.ContainsKey(index)) index++;
                At(port).Sms[index] = text;
            }
            else if (words[0].StartsWith("On"))
                Event(words[0], line.Trim().Substring(words[0].Length));
            else
                At(port).Text[words[0]] = text;
        }

        /// <summary>An event from the line; its last text argument takes the rest of the line.</summary>
        private void Event(string name, string arguments)
        {
            var method = typeof(_DvoicerlibEvents).GetMethod(name);
            if (method == null)
                throw new FormatException();
            var parameters = method.GetParameters();
            string[] words = arguments.Trim().Split(new[] { ' ' }, parameters.Length, StringSplitOptions.RemoveEmptyEntries);
            if (words.Length < parameters.Length)
                throw new FormatException();
            object[] args = parameters.Select((p, i) => Convert.ChangeType(words[i], p.ParameterType)).ToArray();
            short a = (short)args[0];
            if (name == "OnCallerID")
            {
                if (At(a).FskOff)
                    return;   // an analog port only detects the caller ID while FSK detection is on
                At(a).Text["GetCallerID"] = (string)args[1];
            }
            if (name == "OnE1Alarm")
                alarms[args[0] + " " + args[1] + " " + args[2]] = (short)args[3];
            Raise(name, args);
            if (name == "OnDigitDetected" && ports.Count > a && a > 0)
                Digit(a, (char)(short)args[1]);
        }

        private void Digit(short port, char digit)
        {
            Port p = ports[port];
            p.Digits.Append(digit);
            if (p.Playing && p.PlayTerminators.IndexOf(digit) >= 0)
                EndPlay(port, (short)pvStatusOperacao.staDigitoRecebido);
            if (p.Recording && p.RecordTerminators.IndexOf(digit) >= 0)
                EndRecord(port, (short)pvStatusOperacao.staDigitoRecebido);
            if (!p.Collecting)
                return;
            if (p.Terminators.IndexOf(digit) >= 0)
                EndDigits(port, p.Collect, pvGerenciamentoDigitos.gdDigitoFinalizador);
            else if (p.Digits.Length >= p.MaxDigits)
                EndDigits(port, p.Collect, pvGerenciamentoDigitos.gdMaxDigitos);
        }

        private void EndDigits(short port, int collect, pvGerenciamentoDigitos status)
        {
            Port p = ports[port];
            if (!p.Collecting || p.Collect != collect)
                return;
            p.Collecting = false;
            Raise("OnDigitsReceived", port, (short)status);
        }

        private void Raise(string name, params object[] args)
        {
            var method = typeof(_DvoicerlibEvents).GetMethod(name);
            foreach (var sink in sinks.Values.ToList())
                context.Post(_ => method.Invoke(sink, args), null);
        }

        private void Later(int milliseconds, Action action)
        {
            Task.Delay(milliseconds).ContinueWith(_ => context.Post(__ => action(), null));
        }

        /// <summary>Paths arrive Windows-style; here the folders are split by this system's separator.</summary>
        private static string Local(string path)
        {
            return path.Replace('\\', Path.DirectorySeparatorChar);
        }

        private Port At(short port)
        {
            return port > 0 && port < ports.Count ? ports[port] : new Port();
        }

        private short Check(short port)
        {
            return !DriverEnabled ? NotStarted : port < 1 || port >= ports.Count ? InvalidPort : (short)0;
        }

        private short CheckCard(short card)
        {
            return !DriverEnabled ? NotStarted : card < 1 || card > cards.Count ? InvalidCard : (short)0;
        }

        /// <summary>An E1 card has one span for each 30 ports.</summary>
        private short CheckSpan(short card, short span)
        {
            short ret = CheckCard(card);
            return ret == 0 && (span < 1 || span > cards[card - 1][1] / 30) ? InvalidSpan : ret;
        }

        /// <summary>The board's answer to a command: the event, when the command's check passed.</summary>
        private short Answer(short ret, string name, params object[] args)
        {
            if (ret == 0)
                Raise(name, args);
            return ret;
        }

        private static short Write(IntPtr buffer, string text)
        {
            byte[] bytes = Encoding.Default.GetBytes(text ?? "");
            int length = Math.Min(bytes.Length, 99);
            Marshal.Copy(bytes, 0, buffer, length);
            Marshal.WriteByte(buffer, length, 0);
            return 0;
        }

        private short WriteText(short port, IntPtr buffer, string name)
        {
            short ret = Check(port);
            string text;
            Write(buffer, ret == 0 && ports[port].Text.TryGetValue(name, out text) ? text : "");
            return ret;
        }

        private short Number(short port, string name, short otherwise)
        {
            string text;
            return Check(port) == 0 && ports[port].Text.TryGetValue(name, out text) ? short.Parse(text) : otherwise;
        }

        private int PortOffset(short card)
        {
            return cards.Take(card - 1).Sum(c => (int)c[1]);
        }

        // ---- driver
        public short CardsCount { get { return DriverEnabled ? (short)cards.Count : (short)0; } }
        public string ConfigPath { get; set; }
        public bool DriverEnabled { get; private set; }
        public string DriverVersion { get { return "4.0 (stand-in)"; } }
        public string FirmwareVersion { get { return "1.0 (stand-in)"; } }
        public string StockSigPath { get; set; }

        public short StartVoicerLib()
        {
            if (DriverEnabled)
                return AlreadyStarted;
            if (cards.Count == 0)
                return NoCards;
            DriverEnabled = true;
            for (short card = 1; card <= cards.Count; card++)
                if (cards[card - 1][2] == 1)
                {
                    Raise("OnInfoReceived", card, (short)1, (short)0x100);
                    Raise("OnInfoReceived", card, (short)2, (short)(cards[card - 1][1] / 30));
                }
            return 0;
        }

        public short ShutdownVoicerLib()
        {
            if (!DriverEnabled)
                return NotStarted;
            DriverEnabled = false;
            return 0;
        }

        public short GetLibVersion(IntPtr buffer, short libType)
        {
            return Write(buffer, libType == (short)pvTipoVersao.LIB_DLL ? "4.0.0.0 (stand-in DLL)" : "4.0.0.0 (stand-in OCX)");
        }

        public short ReturnCodeToString(short code, IntPtr buffer)
        {
            switch (code)
            {
                case 0: return Write(buffer, "Sucesso");
                case NotStarted: return Write(buffer, "VoicerLib nao iniciada");
                case InvalidPort: return Write(buffer, "Canal invalido");
                case InvalidCard: return Write(buffer, "Placa invalida");
                case InvalidSpan: return Write(buffer, "Span invalido");
                case AlreadyStarted: return Write(buffer, "VoicerLib ja iniciada");
                case FileNotFound: return Write(buffer, "Arquivo nao encontrado");
                case NotRunning: return Write(buffer, "Operacao nao esta em andamento");
                case NoSms: return Write(buffer, "Nenhum SMS neste indice");
                case NoCards: return Write(buffer, "Nenhuma placa instalada");
                case (short)pvErrorCodes.InputBufferAlreadyEnabled: return Write(buffer, "InputBuffer ja habilitado");
                default: return Write(buffer, "Erro " + code);
            }
        }

        public short ReturnCodeToStringCauseBusy(short code, IntPtr buffer)
        {
            switch (code)
            {   // ISDN release causes (Q.850)
                case 1: return Write(buffer, "Numero inexistente");
                case 16: return Write(buffer, "Desligamento normal");
                case 17: return Write(buffer, "Usuario ocupado");
                case 18: return Write(buffer, "Usuario nao responde");
                case 21: return Write(buffer, "Chamada rejeitada");
                case 34: return Write(buffer, "Nenhum circuito disponivel");
                default: return Write(buffer, "Causa " + code);
            }
        }

        public short EnableDebug(int flags) { return DriverEnabled ? (short)0 : NotStarted; }

        // ---- cards and ports
        public short GetCardsCount() { return CardsCount; }
        public short GetPortsCount() { return DriverEnabled ? (short)(ports.Count - 1) : (short)0; }
        public short GetCardType(short card) { return CheckCard(card) == 0 ? cards[card - 1][0] : (short)0; }
        public short GetCardInterface(short card) { return CheckCard(card) == 0 ? cards[card - 1][2] : (short)0; }
        public short GetCardPortsCount(short card) { return CheckCard(card) == 0 ? cards[card - 1][1] : (short)0; }
        public short GetVersion(short card) { return CheckCard(card) == 0 ? (short)0x100 : (short)0; }
        public short GetPortCardType(short port) { return Check(port) == 0 ? GetCardType(ports[port].Card) : (short)0; }
        public short GetPortInterface(short port) { return Check(port) == 0 ? GetCardInterface(ports[port].Card) : (short)0; }

        public short GetAbsolutePortNumber(short card, short channel)
        {
            return CheckCard(card) == 0 && channel >= 1 && channel <= cards[card - 1][1] ? (short)(PortOffset(card) + channel) : (short)0;
        }

        public short GetSpanAbsolute(short card, short span, short channel)
        {
            return channel >= 1 && channel <= 30 && span >= 1 ? GetAbsolutePortNumber(card, (short)(30 * (span - 1) + channel)) : (short)0;
        }

        public short GetCardInfo(short card, IntPtr buffer)
        {
            short ret = CheckCard(card);
            Write(buffer, ret != 0 ? "" : Models.First(m => m.Value == cards[card - 1]).Key + " - " + cards[card - 1][1] + " portas - firmware 100H (stand-in)");
            return ret;
        }

        // Sync from line A, B, C or D (modes 1, 2, 15, 16) takes span 1 to 4; 3 is the internal clock.
        public short SetCardSyncMode(short card, short mode) { return mode == 3 ? CheckCard(card) : CheckSpan(card, (short)(mode < 15 ? mode : mode - 12)); }
        public short SetAlarmMode(short card, short mode) { return CheckCard(card); }
        public short SetE1CRC4Option(short card, short span, short enable) { return CheckSpan(card, span); }
        public short SetCardDetections(short card, short detection, short frequency, short param4) { return CheckCard(card); }
        public short SetText(short card, string text) { return CheckCard(card); }
        public short SetGSMMode(short mode) { return DriverEnabled ? (short)0 : NotStarted; }
        public short SetDigitFrequency(short p1, short p2, short p3, short digit, short frequency) { return DriverEnabled ? (short)0 : NotStarted; }

        public short GetAlarmStatus(short card)
        {
            short ret = CheckCard(card);
            if (ret != 0)
                return ret;
            // Every alarm that is a state (receive slips are counted events, not states).
            for (short span = 1; span <= cards[card - 1][1] / 30; span++)
                for (short code = 2; code <= 256; code *= 2)
                {
                    short state;
                    alarms.TryGetValue(card + " " + span + " " + code, out state);
                    Raise("OnE1Alarm", card, span, code, state);
                }
            return 0;
        }

        // ---- calls
        public short Dial(short port, string number, short delay, short supervision)
        {
            short ret = Answer(Check(port), "OnCalling", port);
            return Answer(ret, "OnAfterDial", port);
        }

        public short PickUp(short port, short signalling) { return Answer(Check(port), "OnAfterPickup", port); }
        public short HangUp(short port) { return Answer(Check(port), "OnAfterHangUp", port); }
        public short Flash(short port, short durationMs, short param3) { return Answer(Check(port), "OnAfterFlash", port); }
        public short GetCallerID(short port, IntPtr buffer) { return WriteText(port, buffer, "GetCallerID"); }
        public short GetNameID(short port, IntPtr buffer) { return WriteText(port, buffer, "GetNameID"); }
        public short GetE1Number(short port, IntPtr buffer) { return WriteText(port, buffer, "GetE1Number"); }
        public short GetText(short port, IntPtr buffer) { return WriteText(port, buffer, "GetText"); }
        public short GetBusyCause(short port) { return Number(port, "GetBusyCause", 17); }
        public short GetLoggerCallType(short port) { return Number(port, "GetLoggerCallType", 1); }

        // ---- digits
        public short ClearDigits(short port)
        {
            short ret = Check(port);
            if (ret == 0)
                ports[port].Digits.Clear();
            return ret;
        }

        public short ReadDigits(short port, IntPtr buffer)
        {
            short ret = Check(port);
            Write(buffer, ret == 0 ? ports[port].Digits.ToString() : "");
            return ret;
        }

        public short GetDigits(short port, short maxDigits, string terminators, int timeoutMs, int interDigitTimeoutMs)
        {
            short ret = Check(port);
            if (ret != 0)
                return ret;
            Port p = ports[port];
            int collect = ++p.Collect;
            p.Collecting = true;
            p.MaxDigits = maxDigits;
            p.Terminators = terminators ?? "";
            Later(timeoutMs, () => EndDigits(port, collect, pvGerenciamentoDigitos.gdTimeoutGlobal));
            return 0;
        }

        // ---- audio
        public short PlayFile(short port, string fileName, string terminators, short param4)
        {
            short ret = Check(port);
            if (ret != 0)
                return ret;
            fileName = Local(fileName);
            if (!File.Exists(fileName))
                return FileNotFound;
            return Play(port, terminators, (int)Math.Min(new FileInfo(fileName).Length / 8, 30000));
        }

        private short Play(short port, string terminators, int milliseconds)
        {
            Port p = ports[port];
            int play = ++p.Play;
            p.Playing = true;
            p.PlayTerminators = terminators ?? "";
            Raise("OnPlayStart", port);
            Later(milliseconds, () => { if (p.Play == play) EndPlay(port, 0); });
            return 0;
        }

        private short Speak(short port, string value, string terminators)
        {
            short ret = Check(port);
            return ret != 0 ? ret : Play(port, terminators, 200 * value.Length);
        }

        public short PlayCardinal(short port, string value, string terminators, short param4) { return Speak(port, value, terminators); }
        public short PlayCurrency(short port, string value, string terminators, short speechType) { return Speak(port, value, terminators); }
        public short PlayDate(short port, string value, string format, string terminators, short speechType) { return Speak(port, value, terminators); }
        public short PlayNumber(short port, string value, string terminators, short param4) { return Speak(port, value, terminators); }
        public short PlayTime(short port, string value, string terminators, short speechType) { return Speak(port, value, terminators); }

        private void EndPlay(short port, short status)
        {
            Port p = ports[port];
            p.Play++;
            p.Playing = false;
            Raise("OnPlayStop", port, status);
        }

        public short StopPlayFile(short port)
        {
            short ret = Check(port);
            if (ret != 0)
                return ret;
            if (!ports[port].Playing)
                return NotRunning;
            EndPlay(port, (short)pvStatusOperacao.staInterrompido);
            return 0;
        }

        public bool IsPlaying(short port) { return Check(port) == 0 && ports[port].Playing; }
        public bool IsRecording(short port) { return Check(port) == 0 && ports[port].Recording; }

        public short RecordFile(short port, string fileName, string terminators)
        {
            short ret = Check(port);
            if (ret != 0)
                return ret;
            Port p = ports[port];
            if (p.Recording)
                EndRecord(port, (short)pvStatusOperacao.staInterrompido);
            fileName = Local(fileName);
            try
            {
                WriteWave(fileName, 0, p.RecordFormat);
            }
            catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException)
            {
                return FileNotFound;
            }
            p.Recording = true;
            p.RecordPath = fileName;
            p.RecordTerminators = terminators ?? "";
            p.RecordStart = DateTime.Now;
            Raise("OnRecordStart", port);
            Raise("OnRecording", port, 0);
            return 0;
        }

        private void EndRecord(short port, short status)
        {
            Port p = ports[port];
            p.Recording = false;
            WriteWave(p.RecordPath, (DateTime.Now - p.RecordStart).TotalSeconds, p.RecordFormat);
            Raise("OnRecordStop", port, status);
        }

        public short StopRecordFile(short port)
        {
            short ret = Check(port);
            if (ret != 0)
                return ret;
            if (!ports[port].Recording)
                return NotRunning;
            EndRecord(port, (short)pvStatusOperacao.staInterrompido);
            return 0;
        }

        /// <summary>
        /// A silent 8 kHz mono WAV file of the given length in the record format: 0 u-law, 2 PCM
        /// (16 bits), 3 and 5 GSM 6.10, 4 A-law.
        /// </summary>
        private static void WriteWave(string path, double seconds, short format)
        {
            short tag = format == 2 ? (short)1 : format == 4 ? (short)6 : format == 3 || format == 5 ? (short)49 : (short)7;
            short align = tag == 1 ? (short)2 : tag == 49 ? (short)65 : (short)1;
            int rate = tag == 1 ? 16000 : tag == 49 ? 1625 : 8000;
            byte silence = tag == 7 ? (byte)0xFF : tag == 6 ? (byte)0xD5 : (byte)0;
            int data = align * (int)(rate / align * Math.Min(seconds, 600));
            int fmt = tag == 49 ? 20 : 16;
            using (var writer = new BinaryWriter(File.Create(path)))
            {
                writer.Write(Encoding.ASCII.GetBytes("RIFF"));
                writer.Write(20 + fmt + data);
                writer.Write(Encoding.ASCII.GetBytes("WAVEfmt "));
                writer.Write(fmt);
                writer.Write(tag);
                writer.Write((short)1);
                writer.Write(8000);
                writer.Write(rate);
                writer.Write(align);
                writer.Write(tag == 1 ? (short)16 : tag == 49 ? (short)0 : (short)8);
                if (tag == 49)
                {
                    writer.Write((short)2);
                    writer.Write((short)320);
                }
                writer.Write(Encoding.ASCII.GetBytes("data"));
                writer.Write(data);
                writer.Write(Enumerable.Repeat(silence, data).ToArray());
            }
        }

        public short SetPlayFormat(short port, short format) { return Check(port); }

        public short SetRecordFormat(short port, short format)
        {
            short ret = Check(port);
            if (ret == 0)
                ports[port].RecordFormat = format;
            return ret;
        }

        public short EnableInputBuffer(short port, short mode)
        {
            short ret = Check(port);
            if (ret != 0)
                return ret;
            if (ports[port].InputBuffer)
                return (short)pvErrorCodes.InputBufferAlreadyEnabled;
            ports[port].InputBuffer = true;
            return 0;
        }

        public short DisableInputBuffer(short port)
        {
            short ret = Check(port);
            if (ret == 0)
                ports[port].InputBuffer = false;
            return ret;
        }

        public short SetRecordGain(short port, short gain) { return Check(port); }
        public short AudioMonitor(short port, short enable) { return Check(port); }
        public short TxRxMixEnable(short port, short enable) { return Check(port); }
        public short GenerateMF(short port, short mfType, short param3) { return Check(port); }

        // ---- detection and supervision
        public short CreateCallProgress(short port, string configFile) { return Check(port); }
        public short DestroyCallProgress(short port) { return Check(port); }
        public short EnableCallProgress(short port, short cpType) { return Check(port); }
        public short DisableCallProgress(short port) { return Check(port); }
        public short EnableAnswerDetection(short port) { return Check(port); }
        public short DisableAnswerDetection(short port) { return Check(port); }
        public short EnablePulseDetection(short port, short sensitivity) { return Check(port); }
        public short DisablePulseDetection(short port) { return Check(port); }
        public short EnableFSKDetection(short port, short enable, short callerIdMode)
        {
            short ret = Check(port);
            if (ret == 0)
                ports[port].FskOff = enable == (short)pvEnableFSK.FSK_Disabled;
            return ret;
        }
        public short SetDetectionType(short port, short detectionType, short enable) { return Check(port); }
        public short SetSilenceThreshold(short port, short threshold) { return Check(port); }
        public short SetTwist(short port, short twist1, short twist2) { return Check(port); }
        public short IdleSettings(short port, bool p2, short p3, short p4, bool p5, bool p6, short p7, int p8, short p9, string p10) { return Check(port); }
        public short IdleStart(short port) { return Check(port); }
        public short IdleAbort(short port) { return Check(port); }

        // ---- E1: R2, ISDN and logger
        public short CreateE1Thread(short port) { return Check(port); }
        public short DestroyE1Thread(short port) { return Check(port); }
        public short ConfigE1Thread(short port, short option, short value) { return Check(port); }
        public short SetPortID(short port, string id) { return Check(port); }
        public short SetNameID(short port, string name) { return Check(port); }
        public short SendR2Command(short port, short command) { return Check(port); }
        public short SendISDNCommand(short port, short command) { return Check(port); }
        public short CreateISDNThread(short card, short span) { return CheckSpan(card, span); }
        public short DestroyISDNThread(short card, short span) { return CheckSpan(card, span); }
        public short ConfigISDNThread(short card, short span, short option, short value) { return CheckSpan(card, span); }
        public short EnableISDNThread(short card, short span) { return CheckSpan(card, span); }
        public short DisableISDNThread(short card, short span) { return CheckSpan(card, span); }
        public short CreateLoggerControl(short port, short mode) { return Check(port); }
        public short DestroyLoggerControl(short port) { return Check(port); }
        public short CreateLoggerVELRANEX(short port, short mode) { return Check(port); }
        public short DestroyLoggerVELRANEX(short port) { return Check(port); }

        // ---- GSM
        public short CreateGSMThread(short port)
        {
            short ret = Check(port);
            if (ret == 0)
            {
                ports[port].Gsm = true;
                Raise("OnGSMReady", port, (short)1);
            }
            return ret;
        }

        public short DestroyGSMThread(short port)
        {
            short ret = Check(port);
            if (ret != 0)
                return ret;
            if (!ports[port].Gsm)
                return NotRunning;
            ports[port].Gsm = false;
            return 0;
        }

        private short Gsm(short port)
        {
            short ret = Check(port);
            return ret != 0 ? ret : ports[port].Gsm ? (short)0 : NotRunning;
        }

        public short ConfigGSMThread(short port, short option, short value)
        {
            short ret = Check(port);
            if (ret == 0 && option == 6)   // 6: SMS delivery confirmation
                ports[port].Confirm = value != 0;
            return ret;
        }

        public short EnableGSMThread(short port) { return Gsm(port); }
        public short DisableGSMThread(short port) { return Gsm(port); }
        public short GSMCallControl(short port, short action, short index) { return Gsm(port); }

        public short GSMRestartPort(short port) { return Answer(Gsm(port), "OnGSMReady", port, (short)1); }
        public short GSMCheckSignalQuality(short port) { return Answer(Gsm(port), "OnGSMSignalQuality", port); }

        public short GSMGetSignalQuality(short port, IntPtr buffer)
        {
            string text;
            short ret = Check(port);
            Write(buffer, ret != 0 ? "0" : ports[port].Text.TryGetValue("GSMGetSignalQuality", out text) ? text : "20");
            return ret;
        }

        public short GSMSendSMS(short port, string number, string message)
        {
            short ret = Gsm(port);
            if (ret != 0)
                return ret;
            Raise("OnGSMSMSSent", port);
            if (ports[port].Confirm)
            {
                ports[port].Text["GSMGetSMSConfirmation"] = " - Entregue a " + number;
                Raise("OnGSMSMSConfirmation", port);
            }
            return 0;
        }

        public short GSMListSMS(short port, short listType) { return Answer(Gsm(port), "OnGSMReturnOK", port, (short)43); }

        public short GSMGetIndexList(short port, IntPtr buffer)
        {
            short ret = Check(port);
            Write(buffer, ret == 0 ? string.Join(",", ports[port].Sms.Keys) : "");
            return ret;
        }

        public short GSMReadAndDeleteSMS(short port, short index)
        {
            short ret = Gsm(port);
            if (ret != 0)
                return ret;
            Port p = ports[port];
            if (!p.Sms.ContainsKey(index))
                return NoSms;
            p.Text["GSMGetSMS"] = p.Sms[index];
            p.Sms.Remove(index);
            Raise("OnGSMSMSReceived", port);
            return 0;
        }

        public short GSMDeleteSMS(short port, short index)
        {
            short ret = Gsm(port);
            return ret != 0 ? ret : ports[port].Sms.Remove(index) ? (short)0 : NoSms;
        }

        public short GSMClearAllSMS(short port, short mode)
        {   // mode 0 asks for the memory count, answered by OnGSMMemory; the other modes delete
            short ret = Gsm(port);
            if (ret == 0 && mode != 0)
                ports[port].Sms.Clear();
            return mode == 0 ? Answer(ret, "OnGSMMemory", port) : ret;
        }

        public short GSMGetMemory(short port, IntPtr buffer)
        {
            short ret = Check(port);
            Write(buffer, ret == 0 ? "SM " + ports[port].Sms.Count + "/30" : "");
            return ret;
        }

        public short GSMGetSMS(short port, IntPtr buffer) { return WriteText(port, buffer, "GSMGetSMS"); }
        public short GSMGetSMSConfirmation(short port, IntPtr buffer) { return WriteText(port, buffer, "GSMGetSMSConfirmation"); }
        public short GSMGetUSSD(short port, IntPtr buffer) { return WriteText(port, buffer, "GSMGetUSSD"); }
        public short GSMGetLastCommand(short port, IntPtr buffer) { return WriteText(port, buffer, "GSMGetLastCommand"); }
        public short GSMGetMessage(short port, IntPtr buffer) { return WriteText(port, buffer, "GSMGetMessage"); }

        // ---- the connection point the control advises its sink on
        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) { ppCP = this; }
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotImplementedException(); }
        public void GetConnectionInterface(out Guid pIID) { pIID = typeof(_DvoicerlibEvents).GUID; }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { ppCPC = this; }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotImplementedException(); }

        /// <summary>
        /// The sink is cast straight to _DvoicerlibEvents, so a sink without that interface throws
        /// InvalidCastException here, where a COM connection point queries the sink and answers
        /// CONNECT_E_CANNOTCONNECT; cookies start at 1 and rise by one per call, so each is unique
        /// for this object.
        /// </summary>
        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = ++nextCookie;
            sinks[pdwCookie] = (_DvoicerlibEvents)pUnkSink;
        }

        /// <summary>
        /// An unknown cookie is silently ignored here, where a COM connection point returns
        /// CONNECT_E_NOCONNECTION for it.
        /// </summary>
        public void Unadvise(int dwCookie) { sinks.Remove(dwCookie); }
    }
}
