/*
 * Runs as a top-level program that goes through each path on the command line and asks
 * FileHasher.HashFile for all ten digest kinds in one call. For each path it prints the path, its
 * length and each digest, aligned under it. When hashing a path throws, it writes the path and the
 * exception message to standard error and moves on to the next path.
 */
using System;
using Hasher.Hashing;

// Prints the length and every digest of each file named on the command line.
const HashKinds all = HashKinds.Md5 | HashKinds.Sha1 | HashKinds.Md4 | HashKinds.Tiger | HashKinds.Whirlpool
    | HashKinds.Sha256 | HashKinds.Sha512 | HashKinds.RipeMd256 | HashKinds.Crc32 | HashKinds.EMule;

foreach (var path in args)
{
    FileHashResult r;
    try
    {
        r = FileHasher.HashFile(path, all);
    }
    catch (Exception ex)
    {
        Console.Error.WriteLine($"{path}: {ex.Message}");
        // Skipping here keeps the unassigned r from being printed, and one unreadable file does
        // not stop the remaining paths.
        continue;
    }
    Console.WriteLine(path);
    Console.WriteLine($"  Length       {r.Length}");
    Console.WriteLine($"  MD5          {r.Md5}");
    Console.WriteLine($"  SHA-1        {r.Sha1}");
    Console.WriteLine($"  SHA-1 base32 {r.Sha1Base32}");
    Console.WriteLine($"  SHA-256      {r.Sha256}");
    Console.WriteLine($"  SHA-512      {r.Sha512}");
    Console.WriteLine($"  MD4          {r.Md4}");
    Console.WriteLine($"  Tiger        {r.Tiger}");
    Console.WriteLine($"  Whirlpool    {r.Whirlpool}");
    Console.WriteLine($"  RipeMD-256   {r.RipeMd256}");
    Console.WriteLine($"  CRC-32       {r.Crc32}");
    Console.WriteLine($"  eMule        {r.EMule}");
}
