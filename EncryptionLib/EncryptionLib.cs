/*
 * Encrypts and decrypts text with Triple DES under a key and IV set in the constructor, carrying
 * ciphertext as Base64. EncryptString goes UTF-8, then Transform with an encryptor, then Base64.
 * DecryptString undoes those steps in reverse, so it only accepts strings made with this same key
 * and IV.
 */
using System.IO;
using System.Security.Cryptography;
using System.Text;

public class EncryptionLib
{
    private readonly byte[] EncryptKey;
    private readonly byte[] IV;
    private readonly TripleDESCryptoServiceProvider mDES;
    private readonly RC2CryptoServiceProvider mCrypt;
    private readonly UTF8Encoding mUTF8;

    public EncryptionLib()
    {
        // A 24-byte key is a three-key Triple DES key. The IV must be 8 bytes, the cipher's block
        // size.
        EncryptKey = new byte[]
        {
            0x01, 0x02, 0x03, 0x04, 0x05, 0x06, 0x07, 0x08, 0x09, 0x0A,
            0x0B, 0x0C, 0x0D, 0x0E, 0x0F, 0x10, 0x11, 0x12, 0x13, 0x14,
            0x15, 0x16, 0x17, 0x18
        };

        IV = new byte[] { 0x00, 0x36, 0x38, 0x38, 0x35, 0x30, 0x34, 0x00 };

        mDES = new TripleDESCryptoServiceProvider();
        mCrypt = new RC2CryptoServiceProvider();
        mUTF8 = new UTF8Encoding();
    }

    public string EncryptString(string Data)
    {
        byte[] bytes = mUTF8.GetBytes(Data);
        byte[] encData = Transform(bytes, mDES.CreateEncryptor(EncryptKey, IV));
        return System.Convert.ToBase64String(encData);
    }

    public string DecryptString(string Data)
    {
        byte[] bytes = System.Convert.FromBase64String(Data);
        byte[] decData = Transform(bytes, mDES.CreateDecryptor(EncryptKey, IV));
        return mUTF8.GetString(decData);
    }

    private byte[] Transform(byte[] Input, ICryptoTransform CryptoTransform)
    {
        MemoryStream memStream = new MemoryStream();
        CryptoStream cryptStream = new CryptoStream(memStream, CryptoTransform, CryptoStreamMode.Write);

        cryptStream.Write(Input, 0, Input.Length);
        // This pads and emits the final block. With the default padding, 5 input bytes encrypt to
        // 8 output bytes.
        cryptStream.FlushFinalBlock();

        // The stream must be rewound, or the Read below returns no bytes.
        memStream.Position = 0L;

        // This works out to exactly memStream.Length, and is 0 for an empty stream. The checked
        // cast throws OverflowException past int range.
        byte[] outArray = new byte[checked((int)(memStream.Length - 1L) + 1)];
        memStream.Read(outArray, 0, outArray.Length);
        memStream.Close();
        cryptStream.Close();

        return outArray;
    }
}
