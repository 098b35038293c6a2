using System;
using System.Buffers;
using System.Collections.Generic;
using System.IO;
using System.Security.Cryptography;
using System.Text;
using System.Threading;
using Org.BouncyCastle.Crypto;
using Org.BouncyCastle.Crypto.Digests;

namespace Hasher.Hashing;

/// <summary>Which digests a pass should compute.</summary>
[Flags]
public enum HashKinds
{
    None = 0,
    Md5 = 1 << 0,
    Sha1 = 1 << 1,
    Md4 = 1 << 2,
    Tiger = 1 << 3,
    Whirlpool = 1 << 4,
    Sha256 = 1 << 5,
    Sha512 = 1 << 6,
    RipeMd256 = 1 << 7,
    Crc32 = 1 << 8,
    EMule = 1 << 9,
}

/// <summary>
/// The single-read file hasher. One pass over the stream feeds every
/// requested digest, CRC-32 and the eMule part hash together.
/// </summary>
public static class FileHasher
{
    /// <summary>
    /// 9500 KB chunk size, 9500 * 1024 = 9728000 bytes.
    /// </summary>
    public const int EMuleChunkSize = 9728000;
    private const int BufferSize = 1 << 20;
    private const string HexDigits = "0123456789ABCDEF";

    /// <summary>
    /// Hashes a file. The FileStream itself is unbuffered; reads go
    /// straight into the hasher's own buffer.
    /// </summary>
    public static FileHashResult HashFile(string path, HashKinds kinds, CancellationToken cancellationToken = default)
    {
        // A buffer size of 1 leaves buffering to the hasher. The share flags let other processes
        // keep writing or deleting the file while it is read.
        using var stream = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite | FileShare.Delete, 1, FileOptions.SequentialScan);
        return HashStream(stream, kinds, cancellationToken);
    }

    /// <summary>
    /// The array is wrapped without being written to. Its contents must not change until the call
    /// returns.
    /// </summary>
    public static FileHashResult HashBytes(byte[] data, HashKinds kinds)
    {
        using var stream = new MemoryStream(data, writable: false);
        return HashStream(stream, kinds);
    }

    public static FileHashResult HashStream(Stream stream, HashKinds kinds, CancellationToken cancellationToken = default)
    {
        // --- Build the digest sets once, selected by the flags ---
        var managed = new List<(HashAlgorithm Algo, Action<FileHashResult, byte[]> Set)>();
        var bouncy = new List<(IDigest Digest, Action<FileHashResult, byte[]> Set)>();

        if (kinds.HasFlag(HashKinds.Md5))
        {
            managed.Add((MD5.Create(), (result, h) => result.Md5 = Hex(h)));
        }
        if (kinds.HasFlag(HashKinds.Sha1))
        {
            managed.Add((SHA1.Create(), (result, h) =>
            {
                result.Sha1 = Hex(h);
                result.Sha1Base32 = Base32(h);
            }));
        }
        if (kinds.HasFlag(HashKinds.Sha256))
        {
            managed.Add((SHA256.Create(), (result, h) => result.Sha256 = Hex(h)));
        }
        if (kinds.HasFlag(HashKinds.Sha512))
        {
            managed.Add((SHA512.Create(), (result, h) => result.Sha512 = Hex(h)));
        }
        if (kinds.HasFlag(HashKinds.Md4))
        {
            bouncy.Add((new MD4Digest(), (r, h) => r.Md4 = Hex(h)));
        }
        if (kinds.HasFlag(HashKinds.Tiger))
        {
            bouncy.Add((new TigerDigest(), (r, h) => r.Tiger = Hex(h)));
        }
        if (kinds.HasFlag(HashKinds.Whirlpool))
        {
            bouncy.Add((new WhirlpoolDigest(), (r, h) => r.Whirlpool = Hex(h)));
        }
        if (kinds.HasFlag(HashKinds.RipeMd256))
        {
            bouncy.Add((new RipeMD256Digest(), (r, h) => r.RipeMd256 = Hex(h)));
        }

        // Each hash object is created only when its flag is set. Unrequested work costs nothing
        // per block.
        var crc = kinds.HasFlag(HashKinds.Crc32) ? new System.IO.Hashing.Crc32() : null;
        var emule = kinds.HasFlag(HashKinds.EMule);
        MD4Digest? emulePart = emule ? new MD4Digest() : null; // MD4 of the current 9500 KB chunk
        MemoryStream? emuleLevel = emule ? new MemoryStream() : null; // concatenated chunk hashes
        int emulePartFill = 0;

        var result = new FileHashResult();

        // Read buffer: one block, capped at what is left of a seekable stream.
        int readSize = BufferSize;
        if (stream.CanSeek)
        {
            // Caps the rented buffer at the bytes remaining. Max(1, ...) keeps the size positive
            // for an empty stream or one positioned at its end. For example, a 300-byte file rents
            // at least 300 bytes instead of 1 MB.
            readSize = (int)Math.Max(1, Math.Min(BufferSize, stream.Length - stream.Position));
        }
        var buffer = ArrayPool<byte>.Shared.Rent(readSize);
        try
        {
            long total = 0;
            int want, got;

            // --- The single read ---
            do
            {
                cancellationToken.ThrowIfCancellationRequested();

                // A read never crosses a chunk boundary, so each block belongs to exactly one
                // chunk. For example, with emulePartFill = 9000000, want = min(1048576, 728000) =
                // 728000.
                want = emule ? Math.Min(readSize, EMuleChunkSize - emulePartFill) : readSize;
                got = ReadFully(stream, buffer, want);
                // A zero read means end of stream. Nothing is fed to the hashes.
                if (got == 0) break;
                total += got;

                // Managed digests: the TransformBlock/TransformFinalBlock
                // streaming contract — trailing data in the final block,
                // padding and digest in Hash.
                foreach (var (algo, _) in managed)
                {
                    algo.TransformBlock(buffer, 0, got, null, 0);
                }
                // Bouncy Castle digests take the whole buffer at once.
                foreach (var (digest, _) in bouncy)
                {
                    digest.BlockUpdate(buffer, 0, got);
                }
                // CRC-32 of the same bytes, in the same pass.
                crc?.Append(buffer.AsSpan(0, got));
                // eMule chunk tracking: the part hash is the
                // concatenation of 9500 KB chunk MD4s; a chunk ending exactly
                // at EOF is NOT followed by an extra hash.
                if (emule)
                {
                    emulePart!.BlockUpdate(buffer, 0, got);
                    emulePartFill += got;
                    // The chunk is complete. Its MD4 is appended to the level, and the digest is
                    // reset for the next chunk.
                    if (emulePartFill == EMuleChunkSize)
                    {
                        var partHash = Final(emulePart);
                        emuleLevel!.Write(partHash, 0, partHash.Length);
                        emulePart.Reset();
                        emulePartFill = 0;
                    }
                }

                // ReadFully only returns short at the end of the stream.
            }
            while (got >= want);

            // This counts the bytes read from the stream's starting position, not the stream's
            // total length.
            result.Length = total;

            // --- Finalise ---
            foreach (var (algo, set) in managed)
            {
                // All data went through TransformBlock already. The empty final block only applies
                // padding and produces Hash.
                algo.TransformFinalBlock(Array.Empty<byte>(), 0, 0);
                set(result, algo.Hash!); // .NET caches the hash until next Initialize()
            }
            foreach (var (digest, set) in bouncy)
            {
                set(result, Final(digest));
            }
            if (crc is not null)
            {
                // Fixed width of 8 uppercase digits, so leading zeros are kept.
                result.Crc32 = crc.GetCurrentHashAsUInt32().ToString("X8");
            }
            if (emule)
            {
                // Inputs shorter than one chunk use the plain MD4 of the data as the part hash. An
                // empty input gives the MD4 of no bytes.
                if (total < EMuleChunkSize)
                {
                    result.EMule = Hex(Final(emulePart!));
                }
                else
                {
                    // A trailing partial chunk adds one more hash. For example, 19456000 bytes
                    // give exactly two chunk hashes, and the outer MD4 runs over 32 bytes. A lone
                    // chunk hash is the eMule hash itself.
                    if (emulePartFill > 0)
                    {
                        var partHash = Final(emulePart!);
                        emuleLevel!.Write(partHash, 0, partHash.Length);
                    }
                    var level = emuleLevel!.ToArray();
                    var outer = new MD4Digest();
                    outer.BlockUpdate(level, 0, level.Length);
                    result.EMule = Hex(level.Length == outer.GetDigestSize() ? level : Final(outer));
                }
            }

            return result;
        }
        finally
        {
            foreach (var (algo, _) in managed)
            {
                algo.Dispose();
            }
            emuleLevel?.Dispose();
            // The rented buffer may be larger than readSize. It goes back to the pool only after
            // every hash has finished reading it.
            ArrayPool<byte>.Shared.Return(buffer);
        }
    }

    /// <summary>Reads until the buffer is full or the stream ends.</summary>
    private static int ReadFully(Stream stream, byte[] buffer, int count)
    {
        int done = 0;
        while (done < count)
        {
            // Stream.Read may return fewer bytes than asked before the end of the stream. The loop
            // keeps reading so a short result means end of stream only.
            int n = stream.Read(buffer, done, count - done);
            if (n == 0) break;
            done += n;
        }
        return done;
    }

    private static byte[] Final(IDigest digest)
    {
        var output = new byte[digest.GetDigestSize()];
        // DoFinal also resets the Bouncy Castle digest, which is what lets emulePart be reused
        // after Final.
        digest.DoFinal(output, 0);
        return output;
    }

    public static string Hex(byte[] bytes)
    {
        var chars = new char[bytes.Length * 2];
        for (int i = 0; i < bytes.Length; i++)
        {
            // The high nibble comes first. For example, 0x3C becomes "3C".
            chars[i * 2] = HexDigits[bytes[i] >> 4];
            chars[i * 2 + 1] = HexDigits[bytes[i] & 0xF];
        }
        return new string(chars);
    }

    /// <summary>
    /// RFC 4648 base-32, no padding.
    /// </summary>
    public static string Base32(byte[] bytes)
    {
        // Capacity is ceil(n * 8 / 5). For example, 20 bytes give 32 characters.
        var sb = new StringBuilder((bytes.Length * 8 + 4) / 5);
        int bits = 0, count = 0;
        foreach (var b in bytes)
        {
            // Older bits shift out of the int. Only the lowest count bits are ever read, through
            // the mask with 31.
            bits = (bits << 8) | b;
            count += 8;
            while (count >= 5)
            {
                sb.Append("ABCDEFGHIJKLMNOPQRSTUVWXYZ234567"[(bits >> (count - 5)) & 31]);
                count -= 5;
            }
        }
        if (count > 0)
        {
            // Leftover bits are padded on the right with zeros. For example, 1 byte gives 8 bits,
            // which is one full character plus 3 bits shifted left by 2. No '=' padding is added.
            sb.Append("ABCDEFGHIJKLMNOPQRSTUVWXYZ234567"[(bits << (5 - count)) & 31]);
        }
        return sb.ToString();
    }
}
