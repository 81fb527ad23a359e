/*
 * Runs the transcription program end to end through its assembly entry point on a generated model
 * and WAV, then checks the JSON report, exit codes and console messages. RuleTests checks the
 * language rule and time-code formatting directly, with no model. Each ProgramTests instance
 * creates its own temp folder in a field initializer, fills it in the constructor and deletes it
 * in Dispose. The console is process-wide, so Run swaps it for a buffer and restores it on every
 * call.
 */
using System.Text.Json;
using Whisper.net;
using WhisperOutput;
using WhisperUtils;
using Xunit;

namespace WhisperTranscribe.Tests
{
    public class ProgramTests : IDisposable
    {
        /// <summary>
        /// Created per instance, and xUnit builds a new instance for each test, so every test
        /// starts with a fresh folder.
        /// </summary>
        readonly string folder = Directory.CreateTempSubdirectory("transcribe").FullName;
        readonly string model, wav;

        public ProgramTests()
        {
            model = Path.Combine(folder, "tiny.bin");
            wav = Path.Combine(folder, "speech.wav");
            // Both tests read these files, so they are written before any test body runs; the WAV
            // is 3 seconds long.
            TinyModel.WriteModel(model);
            TinyModel.WriteWav(wav, 3);
        }

        /// <summary>
        /// The recursive delete also removes the "out" subfolder and any report written into it.
        /// </summary>
        public void Dispose() => Directory.Delete(folder, true);

        // Runs the program as a user does, through its entry point, and returns the exit code and
        // everything it wrote to the console.
        static (int Code, string Console) Run(params string[] args)
        {
            var output = new StringWriter();
            // Saved first so the finally block can restore the real writers even if the entry
            // point throws.
            var (oldOut, oldError) = (Console.Out, Console.Error);
            Console.SetOut(output);
            // Errors go to the same buffer, so messages written to Console.Error are part of the
            // text the assertions search.
            Console.SetError(output);
            try
            {
                // Main takes a single string[] argument, so args is wrapped in an object array;
                // the cast expects Main to return an int exit code.
                var code = (int)typeof(WhisperSettings).Assembly.EntryPoint!.Invoke(null, new object[] { args })!;
                return (code, output.ToString());
            }
            finally
            {
                Console.SetOut(oldOut);
                Console.SetError(oldError);
            }
        }

        /// <summary>
        /// The first case passes no extra flags and expects "auto" with translate false; the second
        /// adds "-l en -tr" and expects "en" with true.
        /// </summary>
        [Theory]
        [InlineData(new string[0], "auto", false)]
        [InlineData(new[] { "-l", "en", "-tr" }, "en", true)]
        public void TranscribesAWavFileIntoAJsonReport(string[] extra, string language, bool translate)
        {
            // The test never creates the "out" directory, so a passing run shows the program
            // creates missing parent folders.
            var json = Path.Combine(folder, "out", "report.json");
            var (code, console) = Run(new[] { "-m", model, "-f", wav, "-o", json }.Concat(extra).ToArray());

            // The console text is the failure message, so a nonzero exit code shows what the
            // program printed.
            Assert.True(code == 0, console);
            Assert.Contains("Output will be written to: " + json, console);
            var report = JsonDocument.Parse(File.ReadAllText(json)).RootElement;
            // Comparing sequences checks the property order, not only that each property is
            // present.
            Assert.Equal(new[] { "systeminfo", "params", "result", "transcription" },
                report.EnumerateObject().Select(p => p.Name));
            Assert.False(string.IsNullOrEmpty(report.GetProperty("systeminfo").GetString()));
            var parameters = report.GetProperty("params");
            Assert.Equal(model, parameters.GetProperty("model").GetString());
            Assert.Equal(language, parameters.GetProperty("language").GetString());
            Assert.Equal(translate, parameters.GetProperty("translate").GetBoolean());

            var segments = report.GetProperty("transcription").EnumerateArray().ToList();
            Assert.NotEmpty(segments);
            var detected = report.GetProperty("result").GetProperty("language").GetString();
            // Under "auto" any detected language is accepted; only a forced language must match.
            if (language != "auto") Assert.Equal(language, detected);
            foreach (var segment in segments)
            {
                Assert.Equal(new[] { "timestamps", "offsets", "text", "tokens" }, segment.EnumerateObject().Select(p => p.Name));
                AssertTimes(segment);
                Assert.Equal(JsonValueKind.String, segment.GetProperty("text").ValueKind);
                foreach (var token in segment.GetProperty("tokens").EnumerateArray())
                {
                    Assert.Equal(new[] { "text", "timestamps", "offsets", "id", "p", "t_dtw" }, token.EnumerateObject().Select(p => p.Name));
                    AssertTimes(token);
                    // Token times come in 10 ms units and are written in milliseconds.
                    Assert.Equal(0, token.GetProperty("offsets").GetProperty("from").GetInt64() % 10);
                }
            }
        }

        /// <summary>
        /// For both ends, the integer offset formatted by Utils.GetTimeCode must equal the
        /// timestamp string; for example, 65250 must sit beside "00:01:05,250".
        /// </summary>
        static void AssertTimes(JsonElement item)
        {
            foreach (var end in new[] { "from", "to" })
            {
                var offset = item.GetProperty("offsets").GetProperty(end).GetInt64();
                Assert.Equal(Utils.GetTimeCode(offset), item.GetProperty("timestamps").GetProperty(end).GetString());
            }
        }

        [Fact]
        public void MissingInputsEndWithExitCodeOneAndAMessage()
        {
            // This path sits in the folder root, and none of the three failing runs may create it.
            var json = Path.Combine(folder, "report.json");
            var missing = Path.Combine(folder, "missing.bin");

            // A missing model must give exit code 1 and a message naming its full path.
            var (code, console) = Run("-m", missing, "-f", wav, "-o", json);
            Assert.Equal(1, code);
            Assert.Contains(missing, console);

            (code, console) = Run("-m", model, "-f", Path.Combine(folder, "missing.wav"), "-o", json);
            Assert.Equal(1, code);
            Assert.Contains("missing.wav", console);

            (code, console) = Run("-m", model, "-f", wav);
            Assert.Equal(1, code);
            Assert.Contains("Error: Output JSON path is null", console);
            Assert.False(File.Exists(json));
        }
    }

    public class RuleTests
    {
        /// <summary>
        /// Builds segments that differ only in language; every other constructor argument is fixed.
        /// </summary>
        static SegmentData Segment(string language) =>
            new("text", TimeSpan.Zero, TimeSpan.FromSeconds(1), 0, 1, 0.5f, 0, language, Array.Empty<WhisperToken>());

        [Fact]
        public void DetectedLanguageIsUnknownTheOneLanguageOrMixed()
        {
            var output = new TranscriptionOutput();
            // No segments gives "unknown", all segments alike give their language, and two
            // distinct languages give "mixed".
            Assert.Equal("unknown", output.DetectedLanguage());
            output.Segments.AddRange(new[] { Segment("de"), Segment("de") });
            Assert.Equal("de", output.DetectedLanguage());
            output.Segments.Add(Segment("en"));
            Assert.Equal("mixed", output.DetectedLanguage());
        }

        [Fact]
        public void TimeCodesUseHoursMinutesSecondsCommaMilliseconds()
        {
            Assert.Equal("00:01:05,250", Utils.GetTimeCode(65250));
            Assert.Equal("01:00:00,000", Utils.GetTimeCode(TimeSpan.FromHours(1)));
            // 1500.9 ms must give 1500, so GetOffset drops the fractional milliseconds instead of
            // rounding them.
            Assert.Equal(1500, Utils.GetOffset(TimeSpan.FromMilliseconds(1500.9)));
        }
    }
}
