/*
 * Packs double arrays into one binary buffer and reads them back through small descriptors.
 * HvsrxBlockWriter appends each array's raw bytes to a growing memory stream and returns an
 * HvsrxBlock holding the start offset, the value count and, for 2-D data, the row/column shape;
 * ToArray yields the whole buffer. HvsrxBlockReader wraps such a buffer and copies values back
 * from the recorded offset, so a descriptor only makes sense against the buffer written by the
 * same writer.
 */
using System;
using System.IO;

namespace Easy_HVSR.Hvsrx
{
    /// <summary>
    /// Descrittore di un blocco di double nel file binario del progetto.
    /// </summary>
    public sealed class HvsrxBlock
    {
        /// <summary>
        /// Byte position of the first value; Write takes it from the stream position, which equals
        /// the stream length because the writer only appends.
        /// </summary>
        public long Offset { get; set; }
        public int Count { get; set; }
        public int[] Shape { get; set; }
        public string Dtype { get; set; } = "f64";
        public string Endianness { get; set; } = "le";
    }

    /// <summary>
    /// Accumula array di double in un unico buffer binario.
    /// </summary>
    public sealed class HvsrxBlockWriter
    {
        private readonly MemoryStream _ms = new MemoryStream();

        public long Length { get { return _ms.Length; } }

        public HvsrxBlock Write(double[] data)
        {
            if (data == null)
                return null;

            var block = new HvsrxBlock();
            block.Offset = _ms.Position;
            block.Count = data.Length;
            // An empty array still gets a descriptor (Count 0, Offset at the current end) but adds
            // no bytes.
            if (data.Length != 0)
            {
                byte[] bytes = new byte[data.Length * sizeof(double)];
                Buffer.BlockCopy(data, 0, bytes, 0, bytes.Length);
                _ms.Write(bytes, 0, bytes.Length);
            }
            return block;
        }

        public HvsrxBlock Write2D(double[,] data)
        {
            if (data == null)
                return null;

            int rows = data.GetLength(0);
            int cols = data.GetLength(1);
            // Buffer.BlockCopy sees the rectangular array as contiguous row-major storage, so a
            // 2x3 array flattens as row 0 then row 1; Read2D reverses the same copy.
            double[] flat = new double[rows * cols];
            if (flat.Length != 0)
                Buffer.BlockCopy(data, 0, flat, 0, flat.Length * sizeof(double));

            HvsrxBlock block = Write(flat);
            block.Shape = new[] { rows, cols };
            return block;
        }

        public byte[] ToArray()
        {
            return _ms.ToArray();
        }
    }

    /// <summary>
    /// Legge i blocchi di double dal buffer binario del progetto.
    /// </summary>
    public sealed class HvsrxBlockReader
    {
        private readonly byte[] _data;

        public HvsrxBlockReader(byte[] data)
        {
            _data = data ?? Array.Empty<byte>();
        }

        public double[] Read(HvsrxBlock blk)
        {
            if (blk == null)
                return null;

            if (blk.Count <= 0)
                return Array.Empty<double>();

            long byteCount = (long)blk.Count * sizeof(double);
            // A descriptor outside the buffer yields an empty array, not an exception: Offset 16
            // with Count 3 needs 24 bytes, so a 32-byte buffer fails with only 16 left.
            if (blk.Offset < 0 || blk.Offset > _data.Length || byteCount > _data.Length - blk.Offset)
                return Array.Empty<double>();

            double[] values = new double[blk.Count];
            Buffer.BlockCopy(_data, (int)blk.Offset, values, 0, (int)byteCount);
            return values;
        }

        public double[,] Read2D(HvsrxBlock blk)
        {
            if (blk == null || blk.Shape == null || blk.Shape.Length != 2)
                return null;

            int rows = blk.Shape[0];
            int cols = blk.Shape[1];
            if (rows < 0 || cols < 0)
                return null;
            double[] flat = Read(blk);
            // A shape that disagrees with Count gives null; a zero-size shape such as {0, 5}
            // passes because Read returned an empty array.
            if (flat == null || (long)rows * cols != flat.Length)
                return null;
            double[,] result = new double[rows, cols];
            if (flat != null && flat.Length != 0)
                Buffer.BlockCopy(flat, 0, result, 0, flat.Length * sizeof(double));
            return result;
        }
    }
}
