/*
 * Opens the fixed path for reading, reads nothing, and releases the handle at once.
 */
using System;
using System.IO;

namespace Ch5_OpenAFileStream
{
    static class Module1
    {
        [STAThread]
        public static void Main()
        {
            FileStream fileStream = new FileStream("C:\\Test.txt", FileMode.OpenOrCreate, FileAccess.Read, FileShare.ReadWrite);
            // Closing releases the handle, so later opens no longer depend on the sharing flags.
            fileStream.Close();
        }
    }
}
