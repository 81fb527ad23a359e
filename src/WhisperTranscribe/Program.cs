/*
 * Command-line entry point that transcribes a WAV file with a GGML model and saves the result as
 * JSON. Main declares the options, copies the parsed values into a WhisperSettings and runs
 * TranscodeMediaFile; any exception becomes a printed message and exit code 1. TranscodeMediaFile
 * checks the paths and builds a Whisper processor with token timestamps. It streams segments into
 * a TranscriptionOutput while echoing them to the console. Only after all audio is processed does
 * it write the JSON file through TranscriptOutputConverter.
 */
using System.Reflection;
using System.CommandLine;
using System.IO;
using Whisper.net;
using Whisper.net.Ggml;
using Whisper.net.Logger;
using System.Text.Json;
using WhisperUtils;
using WhisperOutput;

namespace WhisperTranscribe
{

    class Program
    {
        static async Task<int> Main(string[] args)
        {
            var rootCommand = new RootCommand(
@"Whisper speech-to-text conversion

This tool is Copyright (c) 2025 Northwind Audio Tools, LLC and makes
use of the following open source components:

Whisper: Copyright (c) 2022 OpenAI
Whisper.cpp: Copyright (c) 2023-2024 The ggml authors
Whisper.net: Copyright (c) 2024 jdoe-dev

Full open source license information can be found at:
https://www.northwind-audio.example/open-source.html");
            
            var modelOption = new Option<FileInfo?>("--model", "-m")
            {
                Description = "GGML model to use for transcription"
            };
            // Rejects paths that do not exist at parse time, but the option itself stays optional,
            // so it can still be absent.
            OptionValidation.AcceptExistingOnly(modelOption);
            rootCommand.Options.Add(modelOption);
            var wavOption = new Option<FileInfo?>("--file", "-f")
            {
                Description = "WAV file to be transcribed"
            };
            OptionValidation.AcceptExistingOnly(wavOption);
            rootCommand.Options.Add(wavOption);
            var jsonOption = new Option<FileInfo?>("--output", "-o")
            {
                Description = "Path to JSON output file"
            };
            rootCommand.Options.Add(jsonOption);
            var languageOption = new Option<string>("--language", "-l")
            {
                Description = "Language for transcription (default: auto)",
                DefaultValueFactory = _ => "auto"
            };
            rootCommand.Options.Add(languageOption);

            var translateOption = new Option<bool>("--translate", "-tr")
            {
                Description = "Enable English translation of transcribed text (default: false)",
                DefaultValueFactory = _ => false
            };
            rootCommand.Options.Add(translateOption);

            // The action returns the process exit code: 0 after the JSON file is written, 1 after
            // any exception from TranscodeMediaFile.
            rootCommand.SetAction(async (parseResult, token) =>
            {
                var settings = new WhisperSettings()
                {
                    ModelPath = parseResult.GetValue(modelOption),
                    InputWavPath = parseResult.GetValue(wavOption),
                    OutputJsonPath = parseResult.GetValue(jsonOption),
                    Language = parseResult.GetValue(languageOption),
                    Translate = parseResult.GetValue(translateOption)
                };
                try
                {
                    await TranscodeMediaFile(settings);
                    return 0;
                }
                catch (Exception ex)
                {
                    Console.WriteLine($"Error: {ex.Message}");
                    return 1;
                }
            });

            // If parsing or validation fails, System.CommandLine reports the error and does not
            // run the action; otherwise InvokeAsync returns the action's code.
            var parseResult = rootCommand.Parse(args);
            return await parseResult.InvokeAsync();
        }

        static async Task TranscodeMediaFile(WhisperSettings settings)
        {            
            // Because the options are optional, each required path is checked here; a thrown
            // exception reaches the action's catch and becomes exit code 1.
            if (settings.ModelPath == null || !settings.ModelPath.Exists)
            {
                throw new FileNotFoundException("Model file not found", settings.ModelPath?.FullName);
            }

            if (settings.InputWavPath == null || !settings.InputWavPath.Exists)
            {
                throw new FileNotFoundException("Input WAV file not found", settings.InputWavPath?.FullName);
            }

            if (settings.OutputJsonPath == null)
            {
                throw new ArgumentException("Output JSON path is null");
            }

            var version = typeof(Program).Assembly.GetCustomAttribute<AssemblyInformationalVersionAttribute>()?.InformationalVersion ?? "(none)";
            Console.WriteLine("Whisper version " + version);

            Console.WriteLine("Model file: " + settings.ModelPath.FullName);
            Console.WriteLine("WAV file: " + settings.InputWavPath.FullName);
            Console.WriteLine("Output will be written to: " + settings.OutputJsonPath.FullName);
            // Creates any missing parent folders of the output file so the later File.Create does
            // not fail on them.
            settings.OutputJsonPath.Directory?.Create();
            
            // These using declarations are disposed in reverse order when the method ends, so the
            // processor is released before the factory and the logger.
            using var whisperLogger = LogProvider.AddConsoleLogging(WhisperLogLevel.Debug);
            using var whisperFactory = WhisperFactory.FromPath(settings.ModelPath.FullName);
            var processorBuilder = whisperFactory.CreateBuilder()
                    .WithTokenTimestamps()
                    .WithLanguage(settings.Language);
            // Translation is requested only when the flag is set; the language is passed through
            // as given, "auto" by default.
            if (settings.Translate)
            {
                processorBuilder.WithTranslate();
            }
                    
            using var processor = processorBuilder.Build(); 

            using var fileStream = File.OpenRead(settings.InputWavPath.FullName);
            var output = new TranscriptionOutput();
            output.Settings = settings;
            output.SystemInfo = WhisperFactory.GetRuntimeInfo();

            // Each segment is kept for the JSON and printed as it arrives, for example
            // [00:00:01,500 --> 00:00:04,000] followed by its text.
            await foreach (var result in processor.ProcessAsync(fileStream))
            {
                output.Segments.Add(result);
                Console.WriteLine($"[{Utils.GetTimeCode(result.Start)} --> {Utils.GetTimeCode(result.End)}] {result.Text}");
            }
            
            // The output file is created only after transcription completes, so a failure during
            // processing leaves no new file; an existing file at this path is overwritten.
            using var outputStream = File.Create(settings.OutputJsonPath.FullName);
            var options = new JsonSerializerOptions { WriteIndented = true }; // Optional: makes JSON prettier
            // Registering the converter makes SerializeAsync write TranscriptionOutput in the
            // converter's layout instead of as its public properties.
            options.Converters.Add(new TranscriptOutputConverter());
            await JsonSerializer.SerializeAsync(outputStream, output, options);
        }
    }
}
