/*
 * Runs the built program as a child process, lets it load the native library from the stubs
 * folder, and types keys on its standard input. It then checks that standard output contains the
 * DO listing and the DI listing, one after the other. Output is read asynchronously before any
 * input is written, so the child cannot stall on a full pipe.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Text;
using Xunit;

namespace Sys.Tests
{
    /// <summary>
    /// The DI/DO program of src/Program.cs, started as its own process on the stand-ins in stubs/.
    /// </summary>
    public class ProgramTests
    {
        [Fact]
        public void SetsTheDOLinesAndReadsThemBackOnTheDILines()
        {
            string root = AppContext.BaseDirectory;
            // Walks up from the build output folder until a directory containing stubs is found.
            while (!Directory.Exists(Path.Combine(root, "stubs")))
                root = Path.GetDirectoryName(Path.TrimEndingDirectorySeparator(root));
            var start = new ProcessStartInfo("dotnet", Path.Combine(AppContext.BaseDirectory, "USB2817.dll"))
            {
                RedirectStandardInput = true,
                RedirectStandardOutput = true,
            };
            // Lets the native loader find USB2817.DLL in the stubs folder.
            start.Environment["LD_LIBRARY_PATH"] = Path.Combine(root, "stubs");
            using var program = Process.Start(start);
            var output = program.StandardOutput.ReadToEndAsync();
            program.StandardInput.Write("abc\u001b");
            program.StandardInput.Flush();
            // If the child has not exited within 20 seconds, Kill(true) ends it and its
            // descendants so the test does not hang.
            bool ended = program.WaitForExit(20000);
            if (!ended)
                program.Kill(true);
            Assert.True(ended);

            var levels = new StringBuilder();
            for (int line = 0; line < 16; line++)
                levels.Append($"{{0}}{line} = {(line % 2 == 1 ? "On" : "Off")}\n");
            string expected = string.Format(levels.ToString(), "DO") + "\nPress any key to get DI\n\n"
                + string.Format(levels.ToString(), "DI") + "\nPress any to continue, ESC to quit\n";
            Assert.Contains(expected, output.Result);
        }
    }
}
