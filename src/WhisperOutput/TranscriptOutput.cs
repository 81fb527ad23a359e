/*
 * Serializes a finished transcription to JSON. TranscriptionOutput gathers the settings, the
 * runtime info string and the recognized segments. TranscriptOutputConverter writes them in a
 * fixed order: systeminfo, then params, then result with the language summary from
 * DetectedLanguage, then a transcription array where each segment carries its text, time ranges
 * and tokens. Segment and token times appear twice, once as hh:mm:ss,fff strings and once as
 * integer millisecond offsets. The converter only writes; reading throws NotSupportedException.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.Json;
using System.Text.Json.Serialization;
using Whisper.net;
using WhisperTranscribe;
using WhisperUtils;

namespace WhisperOutput
{
    class TranscriptionOutput
    {
        public WhisperSettings Settings { get; set; } = new();
        public List<SegmentData> Segments { get; set; } = new();
        public string SystemInfo { get; set; } = string.Empty;

        /// <summary>
        /// Summarizes the languages of all segments by counting distinct values. No segments give
        /// "unknown"; if every segment is "en", the result is "en"; a mix of "en" and "de" gives
        /// "mixed".
        /// </summary>
        public string DetectedLanguage()
        {
            var grouped = Segments
                .GroupBy(s => s.Language)
                .Select(g => new { Language = g.Key, Count = g.Count() })
                .ToList();

            return grouped.Count switch
            {
                0 => "unknown",
                1 => grouped[0].Language,
                _ => "mixed"
            };
        }

    }

    class TranscriptOutputConverter : JsonConverter<TranscriptionOutput>
    {
        public override TranscriptionOutput Read(ref Utf8JsonReader reader, System.Type typeToConvert, JsonSerializerOptions options)
        {
            throw new NotSupportedException();
        }

        public override void Write(Utf8JsonWriter writer, TranscriptionOutput output, JsonSerializerOptions options)
        {
            writer.WriteStartObject();

            // A null SystemInfo is written as "unknown", so the systeminfo property is present in
            // every output.
            writer.WriteString("systeminfo", output.SystemInfo ?? "unknown");

            WriteParams(writer, output.Settings);

            WriteResult(writer, output);

            // Segments are written in list order, which is the order they were added.
            writer.WritePropertyName("transcription");
            writer.WriteStartArray();

            foreach (var segment in output.Segments)
            {
                WriteSegment(writer, segment);
            }

            writer.WriteEndArray();
            writer.WriteEndObject();
        }

        public void WriteParams(Utf8JsonWriter writer, WhisperSettings settings)
        {
            writer.WriteStartObject("params");
            // A missing model path is written as "unknown" rather than being left out.
            writer.WriteString("model", settings.ModelPath?.FullName ?? "unknown");
            writer.WriteString("language", settings.Language);
            writer.WriteBoolean("translate", settings.Translate);
            writer.WriteEndObject();
        }

        public void WriteResult(Utf8JsonWriter writer, TranscriptionOutput output)
        {
            writer.WriteStartObject("result");
            writer.WriteString("language", output.DetectedLanguage());
            writer.WriteEndObject();
        }

        public void WriteSegment(Utf8JsonWriter writer, SegmentData segment)
        {
            writer.WriteStartObject();

            writer.WriteStartObject("timestamps");
            writer.WriteString("from", Utils.GetTimeCode(segment.Start));
            writer.WriteString("to", Utils.GetTimeCode(segment.End));
            writer.WriteEndObject();

            writer.WriteStartObject("offsets");
            // Offsets come from casting TotalMilliseconds to long, so any fraction of a
            // millisecond is cut off.
            writer.WriteNumber("from", Utils.GetOffset(segment.Start));
            writer.WriteNumber("to", Utils.GetOffset(segment.End));
            writer.WriteEndObject();

            writer.WriteString("text", segment.Text);

            writer.WriteStartArray("tokens");
            foreach (var token in segment.Tokens)
            {
                WriteToken(writer, token);
            }
            writer.WriteEndArray();

            writer.WriteEndObject();
        }

        public void WriteToken(Utf8JsonWriter writer, WhisperToken token)
        {
            // Token times are scaled by 10 so GetTimeCode(long) can read them as milliseconds: a
            // Start of 150 becomes 1500, written as 00:00:01,500 with offset 1500.
            long start = token.Start * 10;
            long end = token.End * 10;

            writer.WriteStartObject();

            writer.WriteString("text", token.Text);

            writer.WriteStartObject("timestamps");
            writer.WriteString("from", Utils.GetTimeCode(start));
            writer.WriteString("to", Utils.GetTimeCode(end));
            writer.WriteEndObject();

            writer.WriteStartObject("offsets");
            writer.WriteNumber("from", start);
            writer.WriteNumber("to", end);
            writer.WriteEndObject();

            // The id, probability and DTW timestamp are written as given, without scaling.
            writer.WriteNumber("id", token.Id);
            writer.WriteNumber("p", token.Probability);
            writer.WriteNumber("t_dtw", token.DtwTimestamp);

            writer.WriteEndObject();
        }
    }
}
