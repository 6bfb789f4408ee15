using System;

namespace EllaNex.Bits
{
	/**
	 * XXTEA encryption library.
	 * based on http://en.wikipedia.org/wiki/XXTEA
	 * DELTA = 0x9E3779B9 taken from the Golden section of 1
	 *
	 */
 	public class CCrypt
	{
		
   		private const uint  DELTA = 0x9E3779B9;
    
	    /**
	     * encrypts bytes
	     * @param v, bytes, using little endian
	     * @param k, key as bytes, assumed always big endian
	     * @return encrypted bytes, using little endian
	     */
	    public static byte[] encrypt(byte[] v, byte[] k, bool littleEndian) {
	    	
	    	// Input shorter than 8 bytes is zero-padded to two words, and longer input to a
	    	// multiple of 4, so the output can be longer than the input.
	    	uint[] vv = bytesToUints(v, littleEndian);
	    	
	    	// The key bytes are always read with littleEndian true, whatever order the data uses;
	    	// 16 bytes fill the four words the rounds index.
	    	uint[] kk = bytesToUints(k, true);
	    	
	    	return uintsToBytes(encrypt(vv, kk), littleEndian);
	   	}
    
	    /**
	     * encrypts uints
	     * also assumes big endian
	     * @param v, uints
	     * @param k, key
	     * @return
	     */
	    public static uint[] encrypt(uint[] v, uint[] k) {
	    	
	    	uint y, z, sum, q, e;
	    	int p;
	    	int n = v.Length;

   			// Round count falls as the block grows: 2 words give 6 + 26 = 32 rounds, 60 words give
   			// 6 + 0 = 6.
   			q = 6 + 52 / (uint)n;
			sum = 0;
			z = v[n - 1];
			
	   		do {
	        	sum += DELTA;
		    	// Two bits of the running sum pick which key words this round uses, together with
		    	// the low bits of p.
		    	e = (sum >> 2) & 3;

				for (p = 0; p < n - 1; p++) {
		            y = v[p + 1];
		         	z = v[p] += (((z >> 5 ^ y << 2) + ((y >> 3 ^ z << 4)) ^ ((sum ^ y) + (k[(p & 3) ^ e] ^ z))));
	        	}

		    	y = v[0];
		   		// After the loop p equals n - 1, so the wrap-around step uses the key index of the
		   		// last word.
		   		z = v[n - 1] += ((((z >> 5 ^ y << 2) + ((y >> 3 ^ z << 4))) ^ ((sum ^ y) + (k[(p & 3) ^ e] ^ z))));
			} while (--q > 0);

	    return v;
	    }

	/**
	 * decrypts bytes
	 * @param v
	 * @param k
	 * @param littleEndian
	 * @return
	 */
	public static byte[] decrypt(byte[] v, byte[] k, bool littleEndian) {
    	
    	uint[] vv = bytesToUints(v, littleEndian);
    	uint[] kk = bytesToUints(k, true);
    	
    	return uintsToBytes(decrypt(vv, kk), littleEndian);
   	}
    
    /**
	 * dencrypts uints
     * @param v
     * @param k
     * @return
     */
    public static uint[] decrypt(uint[] v, uint[] k) {
    	
    	uint y, z, sum, q, e;
    	int p;
    	int n = v.Length;

    	q = 6 + 52 / (uint)n;
		// Starting from the total the encrypt side reached lets the loop undo rounds in reverse
		// and end when the sum returns to zero.
		sum = q * DELTA;
		y = v[0];

   		do
      	{
			// Handle unsigned ints with C# >> operator
			e = (sum >> 2) & 3;

			// Words are processed from last to first, the exact reverse of encryption, and each
			// step reads the already-restored neighbour.
			for (p = n - 1; p > 0; p--) {
                z = v[p - 1];
         		y = v[p] -= (((z >> 5 ^ y << 2) + ((y >> 3 ^ z << 4)) ^ ((sum ^ y) + (k[(p & 3) ^ e] ^ z))));
			}

	    	z = v[n - 1];
	   		y = v[0] -= ((((z >> 5 ^ y << 2) + ((y >> 3 ^ z << 4))) ^ ((sum ^ y) + (k[(p & 3) ^ e] ^ z))));
		} while ((sum -= DELTA) != 0);

    return v;
    }
	   
   	/**
   	 * convert bytes to uints
   	 * @param b, bytes
   	 * @param littleEndian
   	 * @return uints
   	 */
   	private static uint[] bytesToUints(byte[] b, bool littleEndian) {
   		
   		// Rounds up, so 5 bytes become 2 words; an empty array gives 0 words and is not raised to
   		// 2.
   		int numUints = (b.Length - 1) / 4 + 1;
   		
   		// We do not accept < 64 bits as valid input
   		if (numUints == 1)
   			numUints = 2;
   		
   		byte[] expandedBytes = new byte[numUints * 4];
       	uint[] uintsOut = new uint[numUints];

		Array.Copy(b, expandedBytes, b.Length);

	   	for (int i = 0; i < numUints; i++) {
	   		if (littleEndian) {
	   			byte[] temp = new byte[4];
	   			// With littleEndian set the bytes are swapped before BitConverter, so the flag's
	   			// effect depends on the platform's native order.
	   			temp[3] = expandedBytes[i*4];
	   			temp[2] = expandedBytes[i*4+1];
	   			temp[1] = expandedBytes[i*4+2];
	   			temp[0] = expandedBytes[i*4+3];
	   			uintsOut[i] = BitConverter.ToUInt32(temp,0);
	   		}
	   		else {
		       	uintsOut[i] = BitConverter.ToUInt32(expandedBytes, i * 4);
	   		}
	   	}
	   	
		return uintsOut;
   	}

	/**
	 * convert uints to bytes
	 * @param u, uints
	 * @param littleEndian, if order is little endian or big endian
	 * @return bytes
	 */
   	private static byte[] uintsToBytes(uint[] u, bool littleEndian) {

    	byte[] bytesOut = new byte[u.Length * 4];

	   	for (int i = 0; i < u.Length; i++) {
	       	byte[] temp = BitConverter.GetBytes(u[i]);
	       	
	       	if (littleEndian) {
	   			bytesOut[i*4] = temp[3];
	   			bytesOut[i*4+1] = temp[2];
	   			bytesOut[i*4+2] = temp[1];
	   			bytesOut[i*4+3] = temp[0];
	   		}
	   		else {
		       	// Copies the native order of BitConverter, matching the unswapped read in
		       	// bytesToUints.
		       	Array.Copy(temp, 0, bytesOut, (i * 4), 4);
	   		}
	   	}
		   		
		return bytesOut;
   	}
	}
}
