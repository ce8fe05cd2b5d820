// Stand-in for the HHOPEN ActiveX help opener (_DHhopen): opens a .chm file with the desktop's viewer.
// A missing file is an error, as the caller's error path expects; isHelpOpened records the state.
using System;
using System.Diagnostics;
using System.IO;
using System.Runtime.InteropServices;
using HHOPENLib;

namespace ActiveXHost
{
    [Guid("130D7743-5F5A-11D1-B676-00A0C9697233")]
    public class Hhopen : ConnectionPointContainer, _DHhopen
    {
        private Process viewer;

        public Hhopen() : base(typeof(_DHhopenEvents))
        {
        }

        public bool isHelpOpened { get; set; }

        public int OpenHelp(string HelpFile, string HelpSection)
        {
            if (!File.Exists(HelpFile))
                throw new FileNotFoundException("Help file not found", HelpFile);
            viewer = Process.Start(new ProcessStartInfo(HelpFile) { UseShellExecute = true });
            isHelpOpened = true;
            return 1;
        }

        public void CloseHelp()
        {
            try
            {
                if (viewer != null && !viewer.HasExited)
                    viewer.Kill();
            }
            catch (InvalidOperationException)
            {
            }
            viewer = null;
            isHelpOpened = false;
        }
    }
}
