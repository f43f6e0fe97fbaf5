// Stand-in for the machining library's COM class StepncSystemClass, which this machine cannot create
// (no COM on Mono). Compiled into 002 on non-Windows builds; the coclass interface STEPNCLib.StepncSystem
// creates it there. Members that no line of the program calls throw NotSupportedException.
using System;

namespace STEPNCLib.StandIn
{
    public partial class StepncSystemClass : STEPNCLib.StepncSystem
    {
        public void ReportPrintf() { throw new NotSupportedException(); }
        public void ReportMessagebox() { throw new NotSupportedException(); }
        public void ReportConsole() { throw new NotSupportedException(); }
        public void ReportHold() { throw new NotSupportedException(); }
        public void ReportSystemMessages(int yn) { throw new NotSupportedException(); }
        public string GetMessageLog() { throw new NotSupportedException(); }
        public void ClearMessageLog() { throw new NotSupportedException(); }
        public void FormatFile(string in_name, string out_name) { throw new NotSupportedException(); }
        public void StripFile(string in_name, string out_name) { throw new NotSupportedException(); }
        public void ReportWinconsole() { throw new NotSupportedException(); }
        public void ExitWait() { throw new NotSupportedException(); }
    }
}
