// Stand-in for TpaSpa.CncBoardNet, the machine control's device library (the control is a host that
// commands a machine and is not rebuilt here). It keeps the control's state in memory (connection,
// bound device slots, the rows queued in each list, the running lists, the WSC lists) and appends one
// line per operation to the journal file named by the environment variable CNCBOARD_JOURNAL. With the
// variable unset the control is unreachable: Connect returns false. Writes to an unbound slot or while
// disconnected never throw: the journal says that nothing reached the control.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;

namespace TpaSpa.CncBoardNet
{
    public class CncBoard
    {
        private const string JournalVariable = "CNCBOARD_JOURNAL";
        // The control takes a moment to settle after a command: a queue request then finds it busy.
        private const int BusyMilliseconds = 200;
        private static readonly object journalLock = new object();
        private readonly Dictionary<int, List<string>> lists = new Dictionary<int, List<string>>();
        private readonly HashSet<int> running = new HashSet<int>();
        private DateTime busyUntil = DateTime.MinValue;
        private int exeList;
        internal bool Connected;

        internal static void Journal(string line)
        {
            string file = Environment.GetEnvironmentVariable(JournalVariable);
            if (string.IsNullOrEmpty(file)) return;
            lock (journalLock) File.AppendAllText(file, line + Environment.NewLine);
        }

        public bool Connect()
        {
            Connected = !string.IsNullOrEmpty(Environment.GetEnvironmentVariable(JournalVariable));
            Journal("Connect -> " + Connected);
            return Connected;
        }

        public void Disconnect()
        {
            Connected = false;
            Journal("Disconnect");
        }

        public bool Bind(CncDevice device, string machine, string group, string subGroup, string name)
        {
            string address = machine + "/" + group + "/" + subGroup + "/" + name;
            if (Connected) { device.Board = this; device.Address = address; }
            Journal("Bind " + address + " -> " + Connected);
            return Connected;
        }

        // 1 = queued, 0 = not queued (not connected), -1 = busy for a moment.
        public int Enqueue(int list, string row) { return Add("Enqueue", list, row); }

        public int EnqueueFile(int list, string listFile) { return Add("EnqueueFile", list, listFile); }

        private int Add(string operation, int list, string entry)
        {
            string head = operation + " " + list + " " + entry + " -> ";
            if (!Connected) { Journal(head + "not connected"); return 0; }
            if (DateTime.Now < busyUntil) { Journal(head + "busy"); return -1; }
            if (!lists.ContainsKey(list)) lists[list] = new List<string>();
            lists[list].Add(entry);
            Journal(head + "queued (" + lists[list].Count + ")");
            return 1;
        }

        public bool Start(int list) { return Command("Start", list, true, false); }

        public bool Hold(int list) { return Command("Hold", list, false, false); }

        public bool Stop(int list) { return Command("Stop", list, false, false); }

        public bool Reset(int list) { return Command("Reset", list, false, true); }

        private bool Command(string operation, int list, bool run, bool clear)
        {
            if (Connected)
            {
                if (run) running.Add(list); else running.Remove(list);
                if (clear) lists.Remove(list);
                busyUntil = DateTime.Now.AddMilliseconds(BusyMilliseconds);
            }
            Journal(operation + " " + list + " -> " + Connected);
            return Connected;
        }

        public bool IsRunning(int list)
        {
            bool result = running.Contains(list);
            Journal("IsRunning " + list + " -> " + result);
            return result;
        }

        // Opens the WSC lists when closed; answers the list the control executes (list 1 once open).
        public int OpenWscLists()
        {
            if (Connected && exeList == 0) exeList = 1;
            Journal("OpenWscLists -> " + exeList);
            return exeList;
        }

        public bool CloseWscLists()
        {
            if (Connected) { lists.Clear(); exeList = 0; }
            Journal("CloseWscLists -> " + Connected);
            return Connected;
        }
    }

    public class CncDevice
    {
        private object value;
        internal CncBoard Board;
        internal string Address;

        public object Value
        {
            get { return value; }
            set
            {
                this.value = value;
                string line = "Value " + (Address ?? "(unbound)") + " = "
                    + Convert.ToString(value, CultureInfo.InvariantCulture) + " (" + (value == null ? "null" : value.GetType().Name) + ")";
                if (Board == null) line += " -> not sent: unbound";
                else if (!Board.Connected) line += " -> not sent: not connected";
                CncBoard.Journal(line);
            }
        }
    }
}
