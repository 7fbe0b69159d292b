/*
 * A fixed 64 KB byte buffer with one shared cursor. Every write and read advances Pos by one per
 * byte, multi-byte values are little-endian, and strings and byte arrays carry a 4-byte length
 * prefix. Reads and writes share Pos, so it must be reset before reading back what was written.
 */
namespace com.cyvafen.api.support {
    public sealed class CStream {
        /// <summary>
        /// размер буфера
        /// </summary>
        public const int SIZE = 65536;
        /// <summary>
        /// буфер
        /// </summary>
        public byte[] Buf = new byte[SIZE];
        /// <summary>
        /// позиция доступа
        /// </summary>
        public int Pos = 0;

        /// <summary>
        /// There is no bounds check: going past SIZE throws IndexOutOfRangeException, and Pos is
        /// already one past the failed slot.
        /// </summary>
        public void writeByte(int value) {
            byte[] buf = Buf;
            int pos = Pos;
            Pos = pos + 1;
            buf[pos] = (byte)value;
        }

        public void writeBool(bool value) {
            writeByte((value) ? (byte)1 : (byte)0);
        }

        /// <summary>
        /// Example: 0x01020304 is written as the bytes 04 03 02 01.
        /// </summary>
        public void writeInt(int value) {
            for (int i = 0; i < 32; i += 8) {
                writeByte((int)((value >> i) & 0xff));
            }
        }

        public void writeLong(long value) {
            for (int i = 0; i < 64; i += 8) {
                writeByte((int)(value >> i) & 0xff);
            }
        }

        /// <summary>
        /// Only the low byte of each char is written, so only codes 0..255 round-trip through
        /// readString.
        /// </summary>
        public void writeString(string value) {
            int len = value.Length;
            writeInt(len);
            for (int i = 0; i < len; i++) {
                writeByte(value[i]);
            }
        }

        public void writeBytes(byte[] bytes, int count) {
            writeInt(count);
            for (int i = 0; i < count; i++) {
                writeByte(bytes[i]);
            }
        }

        public int readByte() {
            byte[] buf = Buf;
            int pos = Pos;
            Pos = pos + 1;
            int val = buf[pos] & 0xff;
            return val;
        }

        public bool readBool() {
            bool val = readByte() != 0;
            return val;
        }

        public int readInt() {
            int val = 0;
            for (int i = 0; i < 32; i += 8) {
                val |= readByte() << i;
            }
            return val;
        }

        public long readLong() {
            long val = 0;
            for (int i = 0; i < 64; i += 8) {
                // The cast to long comes before the shift, because an int shifted by 32 or more
                // would wrap its shift count.
                val |= (long)readByte() << i;
            }
            return val;
        }

        public string readString() {
            int count = readInt();
            char[] chars = new char[count];
            for (int i = 0; i < count; i++) {
                chars[i] = (char)readByte();
            }
            return new string(chars);
        }

        /// <summary>
        /// Trusts the stored length: bytes must be at least that long.
        /// </summary>
        public int readBytes(byte[] bytes) {
            int n = readInt();
            for (int i = 0; i < n; i++) {
                bytes[i] = (byte)readByte();
            }
            return n;
        }
    }
}
