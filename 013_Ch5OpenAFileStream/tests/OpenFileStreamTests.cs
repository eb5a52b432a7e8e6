/*
 * Runs Module1.Main with a fresh temporary directory as the current directory, then checks that
 * the file exists and can be opened with no sharing. The old directory is restored and the
 * temporary one deleted either way.
 */
using System;
using System.IO;
using Xunit;

public class OpenFileStreamTests
{
    [Fact]
    public void MainCreatesTheFileAndReleasesIt()
    {
        string directory = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
        Directory.CreateDirectory(directory);
        string previous = Environment.CurrentDirectory;
        // Where that name is not a rooted path, the file is created inside this directory, so the
        // delete below removes it too.
        Environment.CurrentDirectory = directory;
        try
        {
            Type module = Type.GetType("Ch5_OpenAFileStream.Module1, Ch5OpenAFileStream");
            module.GetMethod("Main").Invoke(null, null);
            Assert.True(File.Exists("C:\\Test.txt"));
            // The handle was closed, so the file can be opened exclusively.
            File.Open("C:\\Test.txt", FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close();
        }
        finally
        {
            Environment.CurrentDirectory = previous;
            Directory.Delete(directory, true);
        }
    }
}
