// Stand-in for the Citizen 2x20 customer display (a device): it reads the bytes sent to it on a serial line
// (here one end of a socat pseudo-terminal pair, named on the command line), keeps the display's 40
// characters, skips the ESC commands of its setup, clears on FF, goes to the line start on CR, decodes the
// characters with the display's code page (437), and prints both lines each time the 40th is written.
using System;
using System.IO;
using System.Text;

namespace CitizenDisplay
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            if (args.Length < 1) { Console.Error.WriteLine("usage: CitizenDisplay <serial device>"); return 2; }
            var screen = new char[40];
            int cursor = 0, escape = 0;
            Encoding cp = Encoding.GetEncoding(437);
            Action clear = () => { for (int i = 0; i < 40; i++) screen[i] = ' '; cursor = 0; };
            clear();
            using (var port = new FileStream(args[0], FileMode.Open, FileAccess.Read))
            {
                var buf = new byte[256];
                int n;
                while ((n = port.Read(buf, 0, buf.Length)) > 0)
                {
                    for (int i = 0; i < n; i++)
                    {
                        byte b = buf[i];
                        if (escape > 0)
                        {
                            // ESC c0, ESC fA, ESC _ n, ESC * n take two bytes; ESC 0x11 one.
                            escape = escape == 2 && b == 17 ? 0 : escape - 1;
                            continue;
                        }
                        if (b == 27) { escape = 2; continue; }
                        if (b == 12) { clear(); continue; }
                        if (b == 13) { cursor = cursor < 20 ? 0 : 20; continue; }
                        if (cursor >= 40) cursor = 0;
                        screen[cursor++] = cp.GetChars(new[] { b })[0];
                        if (cursor == 40)
                        {
                            Console.WriteLine("[" + new string(screen, 0, 20) + "]");
                            Console.WriteLine("[" + new string(screen, 20, 20) + "]");
                        }
                    }
                }
            }
            return 0;
        }
    }
}
