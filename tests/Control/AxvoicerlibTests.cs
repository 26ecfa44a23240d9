/*
 * Runs the Axvoicerlib control on the shared UI thread. The tests check that calls return the
 * board's counts and write ANSI text into caller-owned buffers, that a board event line comes back
 * as an event with the control as sender, and that string and integer event arguments arrive. Each
 * test starts the library itself and shuts it down at its end.
 */
using System;
using System.Runtime.InteropServices;
using AxvoicerlibLib;
using Xunit;

namespace Control.Tests
{
    /// <summary>001 and 002: calls reach the board through the control, and its events come back.</summary>
    public class AxvoicerlibTests
    {
        /// <summary>
        /// Runs before each test and sets the two-board card list that the counts asserted below
        /// rely on.
        /// </summary>
        public AxvoicerlibTests()
        {
            Environment.SetEnvironmentVariable("VOICERLIB_CARDS", "VB3030PCI,VB6060PCI");
        }

        [Fact]
        public void CallsReachTheBoardAndTextComesBackInTheBuffer()
        {
            Ui.Run(() =>
            {
                var vlib = new Axvoicerlib();
                Assert.False(vlib.DriverEnabled);
                Assert.Equal(0, vlib.StartVoicerLib());
                Assert.True(vlib.DriverEnabled);
                Assert.Equal(2, vlib.GetCardsCount());
                Assert.Equal(90, vlib.GetPortsCount());
                // Card 2, span 1, channel 15 gives absolute port 45 because card 1's 30 ports come
                // first (30 + 15). The same split gives 90 ports in all (30 + 60).
                Assert.Equal(45, vlib.GetSpanAbsolute(2, 1, 15));
                // The board writes ANSI text into memory that the caller owns. This 100-byte
                // buffer is reused for both strings.
                IntPtr buffer = Marshal.AllocHGlobal(100);
                vlib.GetCardInfo(2, buffer);
                Assert.StartsWith("VB6060PCI - 60 portas", Marshal.PtrToStringAnsi(buffer));
                // Starting a second time gives a return code whose text says the library is
                // already started.
                vlib.ReturnCodeToString(vlib.StartVoicerLib(), buffer);
                Assert.Equal("VoicerLib ja iniciada", Marshal.PtrToStringAnsi(buffer));
                Marshal.FreeHGlobal(buffer);
                vlib.ShutdownVoicerLib();
            });
        }

        [Fact]
        public void BoardEventArrivesWithItsFieldsInPlace()
        {
            Ui.Run(() =>
            {
                var vlib = new Axvoicerlib();
                vlib.StartVoicerLib();
                _DvoicerlibEvents_OnE1AlarmEvent alarm = null;
                object from = null;
                vlib.OnE1Alarm += (sender, e) => { from = sender; alarm = e; };
                ((voicerlibStub.Board)vlib.GetOcx()).Line("OnE1Alarm 2 1 16 1");
                // Board events are posted to this thread's message queue, so they arrive only
                // while messages are pumped. Pump gives false after 5 s.
                Assert.True(Ui.Pump(() => alarm != null));
                Assert.Same(vlib, from);
                // The event line's four numbers map in order to card, e1Id, alarmCode and
                // alarmData.
                Assert.Equal(new short[] { 2, 1, 16, 1 }, new[] { alarm.card, alarm.e1Id, alarm.alarmCode, alarm.alarmData });
                vlib.ShutdownVoicerLib();
            });
        }

        [Fact]
        public void StringAndIntArgumentsArrive()
        {
            Ui.Run(() =>
            {
                var vlib = new Axvoicerlib();
                vlib.StartVoicerLib();
                _DvoicerlibEvents_OnCallerIDEvent caller = null;
                _DvoicerlibEvents_OnRecordingEvent recording = null;
                vlib.OnCallerID += (sender, e) => caller = e;
                vlib.OnRecording += (sender, e) => recording = e;
                ((voicerlibStub.Board)vlib.GetOcx()).Line("OnCallerID 7 1133334444");
                // Recording with an empty third argument returns 0 and raises OnRecording with
                // elapsed time 0.
                Assert.Equal(0, vlib.RecordFile(8, System.IO.Path.GetTempFileName(), ""));
                Assert.True(Ui.Pump(() => caller != null && recording != null));
                Assert.Equal(7, caller.port);
                Assert.Equal("1133334444", caller.number);
                Assert.Equal("1133334444", vlib.GetCallerID(7));
                Assert.Equal(8, recording.port);
                Assert.Equal(0, recording.elapsedTime);
                vlib.StopRecordFile(8);
                vlib.ShutdownVoicerLib();
            });
        }
    }
}
