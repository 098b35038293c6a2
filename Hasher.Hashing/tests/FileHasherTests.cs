/*
 * These xUnit tests pin FileHasher's behaviour on files, on streams read from their current
 * position and on byte arrays. They also cover hex and base32 encoding and fixed digests of short
 * inputs. Other checks are that only the requested kinds are filled while Length always is, and
 * that short reads from an unseekable stream change nothing. The last test covers how the eMule
 * digest combines per-chunk MD4s. Most checks compare against fixed hex strings or against a
 * second FileHasher call on the same data.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading;
using Hasher.Hashing;
using Xunit;

namespace Hasher.Hashing.Tests;

public class FileHasherTests
{
    private const HashKinds All = HashKinds.Md5 | HashKinds.Sha1 | HashKinds.Md4 | HashKinds.Tiger | HashKinds.Whirlpool
        | HashKinds.Sha256 | HashKinds.Sha512 | HashKinds.RipeMd256 | HashKinds.Crc32 | HashKinds.EMule;

    private static readonly byte[] Abc = Encoding.ASCII.GetBytes("abc");

    [Fact]
    public void HashFileReadsTheFileOnDisk()
    {
        // GetTempFileName creates an empty file. WriteAllBytes overwrites it, and the finally
        // deletes it even when an assertion fails.
        var path = Path.GetTempFileName();
        try
        {
            File.WriteAllBytes(path, Abc);
            var r = FileHasher.HashFile(path, HashKinds.Sha256);
            Assert.Equal(3, r.Length);
            Assert.Equal("BA7816BF8F01CFEA414140DE5DAE2223B00361A396177A9CB410FF61F20015AD", r.Sha256);
        }
        finally
        {
            File.Delete(path);
        }
    }

    [Fact]
    public void HashStreamReadsFromTheCurrentPositionAndStopsWhenCancelled()
    {
        // Position 3 skips "xyz", so only "abc" is hashed: the MD5 must equal that of Abc, and
        // Length counts 3 rather than the stream's 6 bytes.
        var stream = new MemoryStream(Encoding.ASCII.GetBytes("xyzabc")) { Position = 3 };
        var r = FileHasher.HashStream(stream, HashKinds.Md5);
        Assert.Equal(3, r.Length);
        Assert.Equal(FileHasher.HashBytes(Abc, HashKinds.Md5).Md5, r.Md5);

        // An already-cancelled token must make HashStream throw rather than return a result.
        Assert.ThrowsAny<OperationCanceledException>(
            () => FileHasher.HashStream(new MemoryStream(Abc), HashKinds.Md5, new CancellationToken(canceled: true)));
    }

    [Fact]
    public void HexAndBase32()
    {
        Assert.Equal("3C0FA0", FileHasher.Hex(new byte[] { 0x3C, 0x0F, 0xA0 }));
        // RFC 4648 section 10, without the '=' padding.
        string[] expected = { "", "MY", "MZXQ", "MZXW6", "MZXW6YQ", "MZXW6YTB", "MZXW6YTBOI" };
        // Each prefix of "foobar" is encoded, from 0 to 6 bytes, so the empty input must give an
        // empty string.
        for (int n = 0; n <= 6; n++)
        {
            Assert.Equal(expected[n], FileHasher.Base32(Encoding.ASCII.GetBytes("foobar".Substring(0, n))));
        }
    }

    [Fact]
    public void EachKindMatchesItsPublishedVector()
    {
        var r = FileHasher.HashBytes(Abc, All);
        Assert.Equal("900150983CD24FB0D6963F7D28E17F72", r.Md5);
        Assert.Equal("A9993E364706816ABA3E25717850C26C9CD0D89D", r.Sha1);
        // Sha1Base32 is checked as the base32 of the SHA-1 bytes, recovered by decoding the hex
        // string in r.Sha1.
        Assert.Equal(FileHasher.Base32(Convert.FromHexString(r.Sha1!)), r.Sha1Base32);
        Assert.Equal("BA7816BF8F01CFEA414140DE5DAE2223B00361A396177A9CB410FF61F20015AD", r.Sha256);
        Assert.Equal("DDAF35A193617ABACC417349AE20413112E6FA4E89A97EA20A9EEEE64B55D39A"
            + "2192992A274FC1A836BA3C23A3FEEBBD454D4423643CE80E2A9AC94FA54CA49F", r.Sha512);
        Assert.Equal("A448017AAF21D8525FC10AE87AA6729D", r.Md4);
        Assert.Equal("2AAB1484E8C158F2BFB8C5FF41B57A525129131C957B5F93", r.Tiger);
        Assert.Equal("4E2448A4C6F486BB16B6562C73B4020BF3043E3A731BCE721AE1B303D97E6D4C"
            + "7181EEBDB6C57E277D0E34957114CBD6C797FC9D95D8B582D225292076D4EEF5", r.Whirlpool);
        Assert.Equal("AFBD6E228B9D8CBBCEF5CA2D03E6DBA10AC0BC7DCBE4680E1E42D2E975459B65", r.RipeMd256);
        // CRC-32 is checked on its own input, so the CRC of "abc" computed at the start of this
        // test is not asserted, nor is the eMule digest.
        Assert.Equal("CBF43926", FileHasher.HashBytes(Encoding.ASCII.GetBytes("123456789"), HashKinds.Crc32).Crc32);
    }

    [Fact]
    public void OnlyRequestedKindsAreSetAndLengthAlwaysIs()
    {
        var r = FileHasher.HashBytes(Abc, HashKinds.Md5 | HashKinds.Crc32);
        Assert.NotNull(r.Md5);
        Assert.NotNull(r.Crc32);
        Assert.All(new[] { r.Sha1, r.Sha1Base32, r.Md4, r.Tiger, r.Whirlpool, r.Sha256, r.Sha512, r.RipeMd256, r.EMule },
            Assert.Null);
        // With HashKinds.None no digest is asked for, yet Length must still come out as 3.
        Assert.Equal(3, FileHasher.HashBytes(Abc, HashKinds.None).Length);
    }

    [Fact]
    public void ShortReadsGiveTheSameResult()
    {
        var data = new byte[100_000];
        new Random(1).NextBytes(data);
        var trickled = FileHasher.HashStream(new TrickleStream(data), All);
        var whole = FileHasher.HashBytes(data, All);
        // Reflection compares every public property, Length included, so a property added to
        // FileHashResult is covered without changing this test.
        foreach (var property in typeof(FileHashResult).GetProperties())
        {
            Assert.Equal(property.GetValue(whole), property.GetValue(trickled));
        }
    }

    [Fact]
    public void EMuleHashIsTheMd4OfTheDataOrOfTheChunkMd4s()
    {
        // One byte more than a chunk forces a second chunk that holds exactly one byte.
        var data = new byte[FileHasher.EMuleChunkSize + 1];
        new Random(2).NextBytes(data);
        byte[] Md4(byte[] bytes) => Convert.FromHexString(FileHasher.HashBytes(bytes, HashKinds.Md4).Md4!);
        var chunk = data.Take(FileHasher.EMuleChunkSize).ToArray();
        var chunkMd4 = Md4(chunk);

        // Input shorter than a chunk gives its plain MD4. Exactly one chunk gives that chunk's
        // MD4, not an MD4 of MD4s. Chunk size plus one gives the MD4 of the two chunk MD4s joined
        // in order.
        Assert.Equal(FileHasher.Hex(Md4(Abc)), FileHasher.HashBytes(Abc, HashKinds.EMule).EMule);
        Assert.Equal(FileHasher.Hex(chunkMd4), FileHasher.HashBytes(chunk, HashKinds.EMule).EMule);
        Assert.Equal(FileHasher.Hex(Md4(chunkMd4.Concat(Md4(new[] { data[^1] })).ToArray())),
            FileHasher.HashBytes(data, HashKinds.EMule).EMule);
    }

    /// <summary>A stream that cannot seek and hands out at most 7 bytes a read.</summary>
    private sealed class TrickleStream(byte[] data) : MemoryStream(data)
    {
        public override bool CanSeek => false;
        /// <summary>
        /// Capping count at 7 makes HashStream loop over many partial reads; the 100,000-byte test
        /// needs 14,286 of them.
        /// </summary>
        public override int Read(byte[] buffer, int offset, int count) => base.Read(buffer, offset, Math.Min(count, 7));
    }
}
