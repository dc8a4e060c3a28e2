/*
 * Polls a device handle for real-time log records about once a second and parses each
 * comma-separated line into an RTEvent. Records with the two fingerprint event codes raise the
 * FingerprintOpen or UnregisteredFingerprint events. Start begins a self-rescheduling task chain,
 * and Stop cancels the shared token so the chain ends.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;
using System.Threading.Tasks;

namespace ZK { 

    public class RTEvent
    {
        public DateTime time;
        public int employee;
        public int cardNumber;
        public int doorNumber;
        public EventTypes eventType;
        public int entryStatus;
        public int verificationMode;
    }

    public enum EventTypes { 
        PressFingerprintOpen = 14,
        UnregisteredFingerprint = 34,
        DoorStatus = 255
    }

    class RTEventEmitter
    {
        [DllImport(@"plcommpro.dll", EntryPoint="GetRTLog")]
        public static extern int GetRTLog(IntPtr h, ref byte buffer, int buffersize);

        public delegate void FingerprintOpenArgs(DateTime time, int employee);
        public event FingerprintOpenArgs FingerprintOpen;
        public delegate void UnregisteredFingerprintArgs(DateTime time);
        public event UnregisteredFingerprintArgs UnregisteredFingerprint;

        private IntPtr _h;
        private CancellationTokenSource _cts;
        private Action<Task> _repeatAction = null;

        /// <summary>
        /// The token source created here is shared by every delay in the polling chain, so after
        /// Stop, calling Start again runs one poll and schedules no more.
        /// </summary>
        public RTEventEmitter(IntPtr h) { 
            if (h == IntPtr.Zero)
                throw new ArgumentException("h is zero");
            _h = h;
            _cts = new CancellationTokenSource();

            _repeatAction = null;
        }

        public void Start() { 
            // The finally block schedules the next run after 1000 ms even when parsing or a
            // handler throws, so polling continues while that exception still leaves the current
            // run.
            _repeatAction = _ => {
                try { EmitRTEvents(GetRTEvents()); }
                finally { Task.Delay(1000, _cts.Token).ContinueWith(_repeatAction, _cts.Token); } };
            _repeatAction.Invoke(null);
        }

        public void Stop() { 
            _cts.Cancel();
        }

        public void EmitRTEvents(IEnumerable<RTEvent> events) { 
            foreach (var ev in events) { 
                // DoorStatus and any other event code fall through the switch without raising
                // anything.
                switch (ev.eventType) { 
                    case EventTypes.PressFingerprintOpen:
                        FingerprintOpen?.Invoke(ev.time, ev.employee); break;
                    case EventTypes.UnregisteredFingerprint:
                        UnregisteredFingerprint?.Invoke(ev.time); break;
                }
            }
        }

        public IEnumerable<RTEvent> GetRTEvents() {
            int buffersize = 4096;
            byte[] buffer = new byte[buffersize];
            // The return value is taken as the count of records written into the 4096-byte buffer,
            // and a zero or negative count yields nothing.
            int RTnum = GetRTLog(this._h, ref buffer[0], buffersize);
            string data = System.Text.Encoding.Default.GetString(buffer);
            var lines = data.Split(new[] { Environment.NewLine }, StringSplitOptions.None);
            for (int i = 0; i < RTnum; i++) {
                // Each record needs at least seven fields (time, employee, card, door, event type,
                // entry status, verification mode), or indexing or Parse throws. Because the
                // method yields, this happens mid-enumeration, after earlier events have already
                // been raised.
                var Splitted = lines[i].Split(',');
                yield return new RTEvent() {
                    time = DateTime.Parse(Splitted[0]), 
                    employee = Int32.Parse(Splitted[1]), 
                    cardNumber = Int32.Parse(Splitted[2]), 
                    doorNumber = Int32.Parse(Splitted[3]), 
                    eventType = (EventTypes)Int32.Parse(Splitted[4]), 
                    entryStatus = Int32.Parse(Splitted[5]),
                    verificationMode = Int32.Parse(Splitted[6]) };
            }
        }
    }
}
