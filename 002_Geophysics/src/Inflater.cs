/*
 * Decompresses a bit-packed stream of blocks and writes the result to a destination stream.
 * CopyStream pulls output from an Inflater in 81920-byte chunks until Read returns zero. The
 * Inflater reads each block header through a BitReader, then either copies raw bytes or decodes
 * Huffman symbols into literal bytes and back-references. Back-references are resolved against an
 * OutputWindow ring buffer of recent output. The pending match length and distance are kept in
 * fields, so a Read call can stop in the middle of a match and the next call resumes it.
 */
using System;
using System.IO;

/// <summary>
/// Copies a compressed stream into a destination stream, decompressing it on the way.
/// </summary>
internal sealed class BlockCopier
{
    public static void CopyStream(Stream source, Stream destination)
    {
        byte[] buffer = new byte[81920];
        Inflater inflater = new Inflater(source);
        while (true)
        {
            // Read returns zero only once the final block has been consumed, which ends the loop;
            // any positive count is written straight through.
            int read = inflater.Read(buffer, 0, buffer.Length);
            if (read <= 0)
            {
                break;
            }
            destination.Write(buffer, 0, read);
        }
    }

    /// <summary>
    /// Decodes stored, fixed and dynamic Huffman blocks from the input stream.
    /// </summary>
    public sealed class Inflater
    {
        private BitReader input;
        private NodePair trees;
        private bool lastBlock;
        /// <summary>
        /// Raw bytes still to be copied from the current type-3 block.
        /// </summary>
        private int storedRemaining;
        private long blockStart;
        private long blockEnd;
        private bool endOfStream;
        /// <summary>
        /// Bytes of the current back-reference not yet emitted; together with distance this lets a
        /// match span several Read calls.
        /// </summary>
        private int copyLength;
        private bool blockDone;
        private OutputWindow window = new OutputWindow(32769);
        /// <summary>
        /// A value of -1 means the next Read must parse a block header before decoding.
        /// </summary>
        private int blockType = -1;
        private int distance = -1;

        public Inflater(Stream input)
        {
            this.input = new BitReader(input);
        }

        /// <summary>
        /// Fills data from block headers and block bodies until length bytes are produced or the
        /// final block ends. When InflateBlock produces nothing, the current block is finished, so
        /// blockType is reset to -1 and the next pass reads a new header.
        /// </summary>
        public int Read(byte[] data, int index, int length)
        {
            if (length == 0 || endOfStream)
            {
                return 0;
            }

            int total = 0;
            while (total < length)
            {
                while (blockType < 0 && !endOfStream)
                {
                    endOfStream = !ReadBlockHeader();
                }
                if (endOfStream)
                {
                    break;
                }

                int produced = InflateBlock(data, index + total, length - total);
                if (produced > 0)
                {
                    total += produced;
                }
                else
                {
                    blockType = -1;
                }
            }
            return total;
        }

        private bool ReadBlockHeader()
        {
            // The previous header carried the last-block bit, so no further header is read; Read
            // then sets endOfStream.
            if (lastBlock)
            {
                return false;
            }

            blockStart = input.position;
            lastBlock = input.ReadBits(1) > 0;
            blockType = input.ReadBits(3);

            if (blockType == 3)
            {
                // Type 3 discards the rest of the current byte before reading its length. The
                // 16-bit read then consumes exactly two whole bytes, so the bit buffer is empty
                // again when ReadRaw reads from the stream directly.
                input.AlignToByte();
                storedRemaining = input.ReadBits(16) ^ 0xD8AD;
                trees = null;
                // blockDone is set here because type-3 output is driven by storedRemaining alone.
                // When that count reaches zero, InflateBlock returns 0 and the block ends.
                blockDone = true;
            }
            else if (blockType == 5)
            {
                storedRemaining = 0;
                trees = FixedTables.FixedTrees;
                blockDone = false;
            }
            else if (blockType == 1)
            {
                HuffmanCode[] literalCodes;
                HuffmanCode[] distanceCodes;
                ReadDynamicCodes(input, out literalCodes, out distanceCodes);
                storedRemaining = 0;
                trees = FixedTables.BuildTrees(literalCodes, distanceCodes);
                blockDone = false;
            }

            blockEnd = input.position;
            return true;
        }

        /// <summary>
        /// Produces up to count bytes from the current block. For type 3 the result is zero once
        /// storedRemaining is exhausted. Huffman decoding first finishes any pending match, then
        /// decodes symbols until count is used up or symbol 256 marks the end of the block.
        /// Returning zero tells Read to move on to the next header.
        /// </summary>
        private int InflateBlock(byte[] buffer, int offset, int count)
        {
            int start = offset;

            if (blockType == 3)
            {
                if (storedRemaining > 0)
                {
                    int chunk = Math.Min(count, storedRemaining);
                    input.ReadRaw(buffer, offset, chunk);
                    window.WriteBytes(buffer, offset, chunk);
                    storedRemaining -= chunk;
                    offset += chunk;
                }
            }
            else if (!blockDone)
            {
                if (copyLength > 0)
                {
                    CopyMatch(buffer, ref offset, ref count);
                }
                if (count > 0)
                {
                    do
                    {
                        int symbol = DecodeSymbol(input, trees.First);
                        // Symbol 256 ends the block; later calls return 0 until Read resets
                        // blockType.
                        blockDone = symbol == 256;
                        if (blockDone)
                        {
                            break;
                        }
                        if (symbol < 256)
                        {
                            buffer[offset++] = (byte)symbol;
                            window.WriteByte((byte)symbol);
                            count--;
                            continue;
                        }
                        if (symbol <= 285)
                        {
                            int length = ReadLength(input, symbol);
                            distance = ReadDistance(input, trees.Second);
                            // The distance must reach only bytes already written and still held in
                            // the window. For example, after 10 bytes of output a distance of 11
                            // is rejected.
                            if (distance <= 0 || distance > window.windowSize || distance > window.totalWritten)
                            {
                                throw new InvalidDataException("Invalid back-reference distance.");
                            }
                            copyLength = length;
                            CopyMatch(buffer, ref offset, ref count);
                        }
                    } while (count > 0);
                }
            }

            blockEnd = input.position;
            return offset - start;
        }

        /// <summary>
        /// Emits min(copyLength, count) bytes of the pending match. For example, copyLength 5 with
        /// count 3 emits 3 bytes and leaves copyLength 2 for a later call. When distance is shorter
        /// than the copy, the fetched chunk is repeated: with distance 2 and a window ending in
        /// "ab", length 5 yields "ababa". Each piece is also written to the window so later matches
        /// can see it.
        /// </summary>
        private void CopyMatch(byte[] buffer, ref int offset, ref int count)
        {
            int toCopy = Math.Min(copyLength, count);
            byte[] chunk = window.GetLastBytes(distance, Math.Min(toCopy, distance));
            count = count - toCopy;
            copyLength -= toCopy;

            while (toCopy > chunk.Length)
            {
                Array.Copy(chunk, 0, buffer, offset, chunk.Length);
                offset = offset + chunk.Length;
                toCopy -= chunk.Length;
                window.WriteBytes(chunk, 0, chunk.Length);
            }

            Array.Copy(chunk, 0, buffer, offset, toCopy);
            offset = offset + toCopy;
            window.WriteBytes(chunk, 0, toCopy);
        }

        /// <summary>
        /// Returns true if count bytes were produced and discarded before the stream ended.
        /// </summary>
        public bool SkipBytes(int count)
        {
            byte[] buffer = new byte[1024];
            int read;
            while (count > 0 && (read = Read(buffer, 0, Math.Min(1024, count))) > 0)
            {
                count -= read;
            }
            return count <= 0;
        }

        public void DrainStream()
        {
            byte[] buffer = new byte[1024];
            while (Read(buffer, 0, 1024) > 0)
            {
            }
        }

        /// <summary>
        /// Follows one bit per step, 1 to Right and 0 to Left, until it reaches a node whose IsRed
        /// is set, then returns that node's Height as the decoded symbol.
        /// </summary>
        private static int DecodeSymbol(BitReader reader, Node node)
        {
            while (node != null && !node.IsRed)
            {
                node = reader.ReadBits(1) > 0 ? node.Right : node.Left;
            }
            return node.Height;
        }

        private static int ReadLength(BitReader reader, int symbol)
        {
            int lengthBase;
            int extraBits;
            FixedTables.GetLengthBase(symbol, out lengthBase, out extraBits);
            if (extraBits > 0)
            {
                return lengthBase + reader.ReadBits(extraBits);
            }
            return lengthBase;
        }

        private static int ReadDistance(BitReader reader, Node tree)
        {
            int symbol = DecodeSymbol(reader, tree);
            // The base distance comes from the table by symbol; extra bits read after the symbol
            // are added to it.
            int distanceBase = FixedTables.DistanceBase[symbol];
            int extraBits = FixedTables.DistanceExtraBits[symbol];
            if (extraBits <= 0)
            {
                return distanceBase;
            }
            return distanceBase + reader.ReadBits(extraBits);
        }

        private void ReadDynamicCodes(BitReader reader, out HuffmanCode[] literalCodes, out HuffmanCode[] distanceCodes)
        {
            // The header counts are stored with their minimums removed: 5 bits plus 257
            // literal/length codes, 5 bits plus 1 distance code, and 4 bits plus 4 code-length
            // lengths.
            int literalCount = reader.ReadBits(5) + 257;
            int distanceCount = reader.ReadBits(5) + 1;
            int codeLengthCount = reader.ReadBits(4) + 4;
            int[] order = FixedTables.CodeLengthOrder;
            int[] codeLengthLengths = new int[19];
            // Code-length lengths arrive in the order given by CodeLengthOrder; entries that are
            // not transmitted stay zero.
            for (int i = 0; i < codeLengthCount; i++)
            {
                codeLengthLengths[order[i]] = reader.ReadBits(3);
            }

            Node codeLengthTree = FixedTables.BuildTree(FixedTables.CreateCodes(codeLengthLengths));
            // Literal and distance lengths are decoded as one sequence, so a repeat may cross the
            // boundary between them; the sequence is split afterwards.
            int[] lengths = ReadCodeLengths(reader, codeLengthTree, literalCount + distanceCount);

            literalCodes = new HuffmanCode[literalCount];
            for (int i = 0; i < literalCount; i++)
            {
                literalCodes[i].Length = lengths[i];
            }
            FixedTables.AssignCodes(literalCodes);

            distanceCodes = new HuffmanCode[distanceCount];
            for (int i = 0; i < distanceCount; i++)
            {
                distanceCodes[i].Length = lengths[i + literalCount];
            }
            FixedTables.AssignCodes(distanceCodes);
        }

        /// <summary>
        /// Symbols 0 to 15 are lengths themselves. Symbol 16 repeats the previous length 3 to 6
        /// times, 17 gives 3 to 10 zeros, and 18 gives 11 to 138 zeros. Zero runs only advance i,
        /// because the new array is already zero-filled.
        /// </summary>
        private static int[] ReadCodeLengths(BitReader reader, Node tree, int count)
        {
            int[] lengths = new int[count];
            for (int i = 0; i < count; i++)
            {
                int symbol = DecodeSymbol(reader, tree);
                if (symbol < 16)
                {
                    lengths[i] = symbol;
                }
                else if (symbol == 16)
                {
                    int repeat = reader.ReadBits(2) + 3;
                    if (i == 0 || i + repeat > count)
                    {
                        throw new InvalidDataException("Invalid code length repeat.");
                    }
                    for (int j = 0; j < repeat; j++)
                    {
                        lengths[i + j] = lengths[i - 1];
                    }
                    // The loop's own i++ supplies the last step. For example, at i=4 a repeat of 4
                    // fills 4 to 7, i becomes 7, and the next pass runs at 8.
                    i += repeat - 1;
                }
                else if (symbol == 17)
                {
                    int zeros = reader.ReadBits(3) + 3;
                    if (i + zeros > count)
                    {
                        throw new InvalidDataException("Invalid code length repeat.");
                    }
                    i += zeros - 1;
                }
                else if (symbol == 18)
                {
                    int zeros = reader.ReadBits(7) + 11;
                    if (i + zeros > count)
                    {
                        throw new InvalidDataException("Invalid code length repeat.");
                    }
                    i += zeros - 1;
                }
            }
            return lengths;
        }
    }

    private sealed class BitReader
    {
        private uint bitBuffer;
        private int bitOffset;
        private int bitCount;
        private Stream stream;
        /// <summary>
        /// Total bits consumed so far, counting bits discarded by AlignToByte and bytes read by
        /// ReadRaw.
        /// </summary>
        internal long position;

        internal BitReader(Stream stream)
        {
            this.stream = stream;
        }

        /// <summary>
        /// Returns count bits, least significant first. Whole bytes are loaded above the bits
        /// already buffered until enough are available. For example, with bitCount 8 and bitOffset
        /// 5, reading 6 bits loads one byte (bitCount 16) and takes bits 5 to 10. It then shifts
        /// out 11 bits, leaving bitCount 5 and bitOffset 0.
        /// </summary>
        internal int ReadBits(int count)
        {
            position += count;
            for (int needed = count - (bitCount - bitOffset); needed > 0; needed -= 8)
            {
                // ReadByte returns -1 at the end of the stream, and the checked cast then throws
                // OverflowException instead of loading bits.
                bitBuffer |= checked((uint)stream.ReadByte()) << bitCount;
                bitCount += 8;
            }

            int result = (int)(bitBuffer >> bitOffset) & ((1 << count) - 1);
            bitOffset += count;
            // Once every buffered bit is used, the buffer is cleared, so a byte-aligned position
            // leaves nothing buffered.
            if (bitCount == bitOffset)
            {
                bitCount = bitOffset = 0;
                bitBuffer = 0u;
                return result;
            }
            if (bitOffset >= 8)
            {
                bitBuffer >>= bitOffset;
                bitCount -= bitOffset;
                bitOffset = 0;
            }
            return result;
        }

        internal void AlignToByte()
        {
            // Unread buffered bits are dropped but still counted in position.
            if (bitCount != bitOffset)
            {
                position += bitCount - bitOffset;
            }
            bitCount = bitOffset = 0;
            bitBuffer = 0u;
        }

        internal void ReadRaw(byte[] buffer, int offset, int count)
        {
            int read = 0;
            while (read < count)
            {
                int n = stream.Read(buffer, offset + read, count - read);
                if (n <= 0)
                {
                    throw new EndOfStreamException();
                }
                read += n;
            }
            // position counts bits, so bytes are multiplied by 8.
            position += read << 3;
        }
    }

    private sealed class OutputWindow
    {
        private byte[] buffer;
        private int index;
        internal int windowSize;
        internal long totalWritten;

        /// <summary>
        /// index is the next write slot, and totalWritten counts every byte ever written, even
        /// those since overwritten.
        /// </summary>
        internal OutputWindow(int size)
        {
            windowSize = size;
            buffer = new byte[size];
        }

        internal void WriteByte(byte value)
        {
            buffer[index++] = value;
            if (index >= windowSize)
            {
                index = 0;
            }
            totalWritten++;
        }

        internal void WriteBytes(byte[] data, int offset, int count)
        {
            totalWritten += count;

            // Only the final windowSize bytes can be kept, so they fill the buffer from slot 0 and
            // index returns to 0.
            if (count >= windowSize)
            {
                Array.Copy(data, offset + count - windowSize, buffer, 0, windowSize);
                index = 0;
                return;
            }

            // The write wraps: the first part fills the buffer to its end and the rest starts
            // again at slot 0.
            if (index + count > windowSize)
            {
                int firstPart = windowSize - index;
                int secondPart = index + count - windowSize;
                Array.Copy(data, offset, buffer, index, firstPart);
                Array.Copy(data, offset + firstPart, buffer, 0, secondPart);
                index = secondPart;
                return;
            }

            Array.Copy(data, offset, buffer, index, count);
            index += count;
            if (index == windowSize)
            {
                index = 0;
            }
        }

        /// <summary>
        /// Returns length bytes starting distance bytes before index. When that start lies before
        /// slot 0, it wraps to the end of the buffer. For example, with windowSize 10, index 3,
        /// distance 5 and length 4, tail is 2: buffer[8..9] is copied, then buffer[0..1].
        /// </summary>
        internal byte[] GetLastBytes(int distance, int length)
        {
            byte[] result = new byte[length];
            if (index >= distance)
            {
                Array.Copy(buffer, index - distance, result, 0, length);
                return result;
            }

            int tail = distance - index;
            if (tail >= length)
            {
                Array.Copy(buffer, windowSize - tail, result, 0, length);
            }
            else
            {
                Array.Copy(buffer, windowSize - tail, result, 0, tail);
                Array.Copy(buffer, 0, result, tail, length - tail);
            }
            return result;
        }
    }
}
