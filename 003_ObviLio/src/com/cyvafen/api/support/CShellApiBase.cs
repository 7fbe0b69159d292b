/*
 * Sends a caller-filled CStream to a native library and reads the reply into the same buffer.
 * invoke masks the request with getCipherByte bytes, keyed by a clock value from getRandom64, and
 * pushes it out byte by byte. It then pulls the reply back, unmasks it and checks a marker.
 */
using System;
using System.Runtime.InteropServices.ComTypes;

namespace com.cyvafen.api.support {
    public abstract class CShellApiBase {
        public CShellApiBase() {
        }

        /// <summary>
        /// Pos must mark the end of a request whose payload starts at offset 12, after a 4-byte
        /// length and an 8-byte key header. Returns 0 on success, f0's status if that is non-zero,
        /// 1 on any exception, and 2 or 3 on a bad reply header.
        /// </summary>
        protected int invoke(CStream stream) {
            int status;
            try {
                int hashFrom = stream.Pos;
                long x = getRandom64() ^ 203006676005420L;
                stream.Pos = +0x00000000;
                stream.writeInt(hashFrom);
                stream.writeLong(x ^ 6752134672238089116L);
                for (int i = 12; i < hashFrom; i++) {
                    stream.Buf[i] ^= getCipherByte(x + i);
                }
                for (int i = 0; i < hashFrom; i++) {
                    CShellApiNatives.f2(i, stream.Buf[i] & 0xff);
                }
                status = CShellApiNatives.f0();
                if (status != 0)
                    return status;
                stream.Pos = 0x00000000;
                // Only bytes 8..11 and, below, 16 onward come from the native side; bytes 0..7 and
                // 12..15 keep what the request wrote.
                for (int i = 8; i < 12; i++) {
                    stream.Buf[i] = (byte)CShellApiNatives.f1(i);
                }
                hashFrom = stream.readInt();
                if (hashFrom == 0xFADEFEED)
                    return 2;
                for (int i = 16; i < hashFrom; i++) {
                    stream.Buf[i] = (byte)CShellApiNatives.f1(i);
                }
                long key = x ^ stream.readLong();
                for (int i = 24; i < hashFrom; i++) {
                    stream.Buf[i] ^= getCipherByte(key + i);
                }
                long y = x ^ 898763339717733289L;
                if (stream.readLong() != y)
                    return 3;
                status = 0;
            } catch (Exception) {
                status = 1;
            }
            return status;
        }

        /// <summary>
        /// метод, получающий случайное значение
        /// </summary>
        protected static long getRandom64() {
            FILETIME t;
            CShellApiNatives.GetSystemTimeAsFileTime(out t);
            // The low word is masked so that a value with its top bit set is not sign-extended
            // over the high word.
            long x = (t.dwLowDateTime & 0xffffffffL) | ((long)t.dwHighDateTime << 32);
            return x;
        }

        /// <summary>
        /// метод, формирующий псевдослучайный байт по ключу
        /// </summary>
        protected static byte getCipherByte(long key) {
            // Indexes six tables by the key's remainder modulo six different primes, mixes the
            // results by xor and multiply, and keeps only the low 8 bits.
            int x = CShellApiSupportTables.TABLE_967[(int)(key % 967L)];
            x ^= CShellApiSupportTables.TABLE_971[(int)(key % 971L)];
            x *= CShellApiSupportTables.TABLE_977[(int)(key % 977L)];
            x ^= CShellApiSupportTables.TABLE_983[(int)(key % 983L)];
            x *= CShellApiSupportTables.TABLE_991[(int)(key % 991L)];
            x ^= CShellApiSupportTables.TABLE_997[(int)(key % 997L)];
            byte b = (byte)x;
            return b;
        }
    }
}
