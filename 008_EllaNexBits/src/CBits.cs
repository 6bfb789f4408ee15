namespace EllaNex.Bits
{
	public class CBits
	{

		private ulong mValue;


		public CBits(ulong value) {
			this.mValue = value;
		}
		
		public static Section CreateSection(int high, int low) {
			Section s;
			// For high 7 and low 4 the mask is 0xF and signMask 0x8; the shift is in long, so a
			// field of up to 32 bits fits the int mask.
			s.mask = unchecked((int)((1L << (high - low + 1)) - 1));
			s.signMask = (1 << (high - low));
			s.shift = low;
			return s;
		}
		
		public int this[ Section s ] {
			get {
				return (int)((mValue >> s.shift) & (ulong)s.mask);
			}

			set {
				// Bits of value above the field width are dropped, leaving the rest of mValue
				// untouched.
				mValue = (mValue & ~((ulong)(uint)s.mask << s.shift)) | (((ulong)value << s.shift) & ((ulong)(uint)s.mask << s.shift));
				if (Written != null)
					Written(mValue);
			}
		}
		
		public int getSigned( Section s ) {
			int value = this[ s ];
			
			if ((value & s.signMask) != 0)
				return -((~value & s.mask) + 1);
			
			return value;
		}
		
		// Called with the new data after each write through the indexer, by an owner that keeps
		// the bits elsewhere (a parameter bound to its store).
		public System.Action<ulong> Written;

		// bits.Value(section) and bits.Unsigned(section), read and written like the indexer above.
		public Field Value {
			get {
				return new Field(this);
			}
		}

		public Field Unsigned {
			get {
				return new Field(this);
			}
		}

		public class Field {
			private readonly CBits mBits;

			internal Field(CBits bits) {
				mBits = bits;
			}

			public int this[ Section s ] {
				get {
					return mBits[ s ];
				}

				set {
					mBits[ s ] = value;
				}
			}
		}

		public ulong Data {
			get {
				return mValue;
			}
			
		}
	
		public struct Section {
			public int mask;
			public int shift;
			public int signMask;
		}
	}
}
