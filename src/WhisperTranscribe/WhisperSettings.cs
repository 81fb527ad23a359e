/*
 * Holds the parsed command-line choices; TranscodeMediaFile uses them, and the JSON params block
 * records model, language and translate.
 */
using System.IO;

namespace WhisperTranscribe
{
    public class WhisperSettings
    {
        public FileInfo? ModelPath { get; set; }
        public FileInfo? InputWavPath { get; set; }
        public FileInfo? OutputJsonPath { get; set; }
        public string Language { get; set; } = "auto";
        public bool Translate { get; set; } = false;
    }
}
