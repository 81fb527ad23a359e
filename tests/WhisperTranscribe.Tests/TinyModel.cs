/*
 * Builds both test inputs byte by byte with BinaryWriter, which writes little-endian values.
 * WriteModel writes a header, a mel filter block, a 256-entry vocabulary and then the tensors. The
 * tensors come from nested local functions that share one writer and one seeded Random. Every
 * value is drawn from that one sequence, so reordering the calls changes the weights but not the
 * sizes. WriteWav writes a mono PCM file with a sine tone.
 */
using System.Text;

namespace WhisperTranscribe.Tests
{
    /// <summary>
    /// Writes a tiny random-weight whisper model in the legacy GGML format and a short 16 kHz mono
    /// 16-bit WAV file, so that the program can be run without downloading a real model.
    /// </summary>
    static class TinyModel
    {
        /// <summary>
        /// State is the width of every layer; the other sizes go into the header and shape the
        /// embedding tensors.
        /// </summary>
        const int State = 8, Heads = 2, Vocab = 51865, AudioCtx = 1500, TextCtx = 448, Mels = 80;

        public static void WriteModel(string path)
        {
            // A fixed seed gives identical bytes on every run, so test outcomes repeat.
            var random = new Random(1);
            using var w = new BinaryWriter(File.Create(path));
            // The magic number is followed by the eleven header integers, in loop order.
            w.Write(0x67676d6cu);
            foreach (var h in new[] { Vocab, AudioCtx, State, Heads, 1, TextCtx, State, Heads, 1, Mels, 1 })
                w.Write(h);
            // Writes the row count, the column count, then 80 × 201 = 16080 floats in [0, 0.01).
            w.Write(Mels);
            w.Write(201);
            for (int i = 0; i < Mels * 201; i++) w.Write((float)random.NextDouble() * 0.01f);
            // Only 256 entries are written, far fewer than Vocab; each entry is a uint byte length
            // followed by its UTF-8 bytes.
            w.Write(256);
            for (int i = 0; i < 256; i++)
            {
                // Printable characters stand for themselves: the decoder looks up the " " token.
                var bytes = Encoding.UTF8.GetBytes(i >= 32 && i < 127 ? ((char)i).ToString() : "t" + i);
                w.Write((uint)bytes.Length);
                w.Write(bytes);
            }

            // Each tensor record holds the dimension count, name length, a 1/0 half-precision
            // flag, each dimension, the name, then one value per element. For example,
            // conv1.weight has 3 × 80 × 8 = 1920 values, each in [-0.1, 0.1).
            void Tensor(string name, bool f16, params int[] dims)
            {
                w.Write(dims.Length);
                var nameBytes = Encoding.UTF8.GetBytes(name);
                w.Write(nameBytes.Length);
                w.Write(f16 ? 1 : 0);
                foreach (var d in dims) w.Write(d);
                w.Write(nameBytes);
                long count = dims.Aggregate(1L, (a, b) => a * b);
                for (long i = 0; i < count; i++)
                {
                    var value = (float)(random.NextDouble() - 0.5) * 0.2f;
                    // Half values take 2 bytes each and floats take 4, matching the flag written
                    // in the header.
                    if (f16) w.Write((Half)value); else w.Write(value);
                }
            }
            void Vector(string name, int size) => Tensor(name, false, size);
            // The weight is half precision with dimensions inputs then outputs; the bias is a
            // float vector of length outputs.
            void Linear(string name, int inputs, int outputs, bool bias = true)
            {
                Tensor(name + ".weight", true, inputs, outputs);
                if (bias) Vector(name + ".bias", outputs);
            }
            void Norm(string name)
            {
                Vector(name + ".weight", State);
                Vector(name + ".bias", State);
            }
            void Attention(string prefix)
            {
                Linear(prefix + ".query", State, State);
                // The key projection is the only one written without a bias.
                Linear(prefix + ".key", State, State, bias: false);
                Linear(prefix + ".value", State, State);
                Linear(prefix + ".out", State, State);
            }
            // Prefixes end in a dot, so "decoder.blocks.0." plus "attn_ln" gives
            // "decoder.blocks.0.attn_ln"; cross adds the cross-attention tensors.
            void Block(string prefix, bool cross)
            {
                Norm(prefix + "attn_ln");
                Attention(prefix + "attn");
                if (cross)
                {
                    Norm(prefix + "cross_attn_ln");
                    Attention(prefix + "cross_attn");
                }
                Norm(prefix + "mlp_ln");
                // The MLP widens to 4 × 8 = 32 and projects back to 8.
                Linear(prefix + "mlp.0", State, 4 * State);
                Linear(prefix + "mlp.2", 4 * State, State);
            }

            // Encoder tensors come first, with one block, then decoder tensors with one
            // cross-attention block.
            Tensor("encoder.positional_embedding", false, State, AudioCtx);
            Tensor("encoder.conv1.weight", true, 3, Mels, State);
            Tensor("encoder.conv1.bias", false, 1, State);
            Tensor("encoder.conv2.weight", true, 3, State, State);
            Tensor("encoder.conv2.bias", false, 1, State);
            Norm("encoder.ln_post");
            Block("encoder.blocks.0.", cross: false);
            Tensor("decoder.positional_embedding", false, State, TextCtx);
            Tensor("decoder.token_embedding.weight", true, State, Vocab);
            Norm("decoder.ln");
            Block("decoder.blocks.0.", cross: true);
        }

        public static void WriteWav(string path, double seconds)
        {
            const int rate = 16000;
            // The product is truncated, so 3 seconds gives 48000 samples and 96000 data bytes.
            int samples = (int)(rate * seconds);
            using var w = new BinaryWriter(File.Create(path));
            w.Write(Encoding.ASCII.GetBytes("RIFF"));
            // This is the RIFF size, which excludes the first 8 bytes: 36 header bytes plus the
            // data, 96036 for 3 seconds.
            w.Write(36 + samples * 2);
            w.Write(Encoding.ASCII.GetBytes("WAVEfmt "));
            // A 16-byte fmt chunk for PCM (1) with 1 channel, 32000 bytes per second, 2-byte
            // frames and 16 bits per sample.
            w.Write(16);
            w.Write((short)1);
            w.Write((short)1);
            w.Write(rate);
            w.Write(rate * 2);
            w.Write((short)2);
            w.Write((short)16);
            w.Write(Encoding.ASCII.GetBytes("data"));
            w.Write(samples * 2);
            for (int i = 0; i < samples; i++)
                w.Write((short)(8000 * Math.Sin(2 * Math.PI * 440 * i / rate)));
        }
    }
}
