/*
 * Holds the output of one hashing pass: each requested digest as uppercase hex text, with SHA-1
 * also in unpadded base-32. Digests that were not requested stay null.
 */
namespace Hasher.Hashing;

public sealed class FileHashResult
{
    public string? Md5 { get; internal set; }
    public string? Sha1 { get; internal set; }
    public string? Sha1Base32 { get; internal set; }
    public string? Md4 { get; internal set; }
    public string? Tiger { get; internal set; }
    public string? Whirlpool { get; internal set; }
    public string? Sha256 { get; internal set; }
    public string? Sha512 { get; internal set; }
    public string? RipeMd256 { get; internal set; }
    public string? Crc32 { get; internal set; }
    public string? EMule { get; internal set; }
    /// <summary>
    /// Total bytes read, set whichever digests were requested.
    /// </summary>
    public long Length { get; internal set; }
}
