/*
 * Holds a growable bit string in a byte array, where bit 0 is the most significant bit of byte 0.
 * Reads go through GetBit, which treats bits past the array as zero. Writes go through Set(bool,
 * int), which grows the array and raises BitCount to cover the highest bit written. Multi-bit
 * fields are read and written with their first bit as the most significant.
 */
using System;

namespace EllaNex.Bits {
	public class CBytes
	{
		
		byte[] mBytes;
		int mBitCount = 0;

		public CBytes(byte[] bytes) {
			this.mBytes = bytes;
			this.mBitCount = bytes.Length * 8;
		}
	
		public CBytes(int size) {
			this.mBytes = new byte[(size + 7) / 8];
			// Size is a bit count, used both for storage and for BitCount.
			this.mBitCount = size;
		}

		public CBytes() {
			this.mBytes = new byte[0];
			this.mBitCount = 0;
		}
		
		public byte[] Bytes {
			get { return this.mBytes; }
			set { this.mBytes = value; }
		}
		
		public int BitCount {
			get { return this.mBitCount; }	
		}
		
		/// <summary>
		/// Returns the smallest n with 2^n greater than maxValue, so 5 gives 3, and 0 or a negative
		/// value gives 0. It returns 32 when no n below 32 fits.
		/// </summary>
		public static int GetBitCount(int maxValue) {
			for (int n = 0; n < 32; n++)
				if ((1L << n) > maxValue)
					return n;
			return 32;
		}
		
		public int GetInt(bool signed, int bitStart, int bitSize) {
			if (signed) {
				int n = 0;
				// For a negative value the remaining bits are XORed with the sign, so n holds the
				// inverted magnitude and -(n+1) restores it; for example, bits 110 give n=1 and a
				// result of -2.
				bool sign = GetBit(bitStart);
				for (int i = 1; i < bitSize; i++) {
					n <<= 1;
					if (GetBit(bitStart + i) ^ sign)
						n |= 1;
				}
				return (sign ? -(n + 1) : n);
			} else {
				int n = 0;
				for (int i = 0; i < bitSize; i++) {
					n <<= 1;
					if (GetBit(bitStart + i))
						n |= 1;
				}
				return n;
			}
		}
	
		public long GetValue(bool signed, int bitStart, int bitSize) {
			if (signed) {
				long n = 0;
				bool sign = GetBit(bitStart);
				for (int i = 1; i < bitSize; i++) {
					n <<= 1;
					if (GetBit(bitStart + i) ^ sign)
						n |= 1;
				}
				return (sign ? -(n + 1) : n);
			} else {
				long n = 0;
				for (int i = 0; i < bitSize; i++) {
					n <<= 1;
					if (GetBit(bitStart + i))
						n |= 1;
				}
				return n;
			}
		}

		public bool GetBit(int bitNumber) {
			int byteNumber = bitNumber / 8;
			int bitInByteNumber = 7 - bitNumber % 8;
			return (byteNumber < this.mBytes.Length) && ( (this.mBytes[ byteNumber ] & (1 << bitInByteNumber)) != 0 );
		}
		
		public void Set(byte[] values, int bitStart, int bitSize) {
			CBytes bits = new CBytes(values);
			for (int n = 0; n < bitSize; n++)
				Set(bits.GetBit(n), bitStart + n);
		}
		
		/// <summary>
		/// Writes the low bitSize bits of value, most significant first; for example, value 5 with
		/// a size of 4 writes 0101.
		/// </summary>
		public void Set(int value, int bitStart, int bitSize) {
			for (int n = 0; n < bitSize; n++)
				Set( (value & (1 << (bitSize - n - 1))) != 0, bitStart + n);
		}
		
		public void Set(CBytes bytes, int bitStart, int bitSize) {
			for (int n = 0; n < bitSize; n++)
				Set(bytes.GetBit(n), bitStart + n);
		}

		public void Set(bool value, int bitNumber) {

			int byteNumber = bitNumber / 8;
			int bitInByteNumber = 7 - bitNumber % 8;
			if( byteNumber >= this.mBytes.Length ) {
				// Grows just enough to hold bitNumber; for example, bit 17 needs (17+8)/8 = 3
				// bytes.
				byte[] tmp = new byte[(bitNumber + 8)/8 ];
				Array.Copy(this.mBytes, tmp, this.mBytes.Length);
				this.mBytes = tmp;
			}
			if (value)
				this.mBytes[byteNumber] |= unchecked((byte)(1 << bitInByteNumber));
			else
				this.mBytes[byteNumber] &= unchecked((byte)(~(1 << bitInByteNumber)));
			// BitCount only grows, so clearing a bit never shrinks it.
			if (bitNumber >= this.mBitCount)
				this.mBitCount = bitNumber + 1;
		}
	}
}
