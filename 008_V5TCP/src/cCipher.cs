using System;
using System.Text;
using System.IO;
using System.Security.Cryptography;

namespace V5TCP
{
    public class cCipher
    {
        private const string initVector = "1234567890123456"; //must be 16 bytes
        private const int keysize = 256;                    //32 bytes

        public cCipher()
        {
        }

        // takes plain text and returns encypted string
        public string _enc(string pDec)
        {
            return Encrypt(pDec, initVector);
        }

        // takes encypted string and returns plaintext  
        public string _dec(string pEnc)
        {
            if (pEnc == null) return "";
            return Decrypt(pEnc, initVector);
        }

        // encrytps plaintext
        public static string Encrypt(string plainText, string passPhrase)
        {
            //convert the initiation vector into a byte array      
            byte[] initVectorBytes = Encoding.UTF8.GetBytes(initVector);

            //convert our text into a byte array      
            byte[] plainTextBytes = Encoding.UTF8.GetBytes(plainText);

            //use 'PassPhrase' to create a key for the encryption
            PasswordDeriveBytes Key1 = new PasswordDeriveBytes(passPhrase, null);

            //create an encryptor from the existing key bytes      
            byte[] KeyBytes = Key1.GetBytes(keysize / 8); //Rijndael key length must be 32 (256 bits) 

            RijndaelManaged SymmetricKey = new RijndaelManaged();
            SymmetricKey.Mode = CipherMode.CBC;     
            
            ICryptoTransform Encryptor = SymmetricKey.CreateEncryptor(KeyBytes, initVectorBytes);

            //create a new MemoryStream object      
            MemoryStream MemStream = new MemoryStream();

            //define a stream & write it to the memorystream using the Encryptor      

            CryptoStream CryptoStream = new CryptoStream(MemStream, Encryptor, CryptoStreamMode.Write);

            CryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length);
            CryptoStream.FlushFinalBlock();

            //get our finished, encrypted data      
            byte[] CipherTextBytes = MemStream.ToArray();

            MemStream.Close();

            CryptoStream.Close();


            //return the encrypted data as a base64 encoded string      
            return Convert.ToBase64String(CipherTextBytes);
        }

        // decrypts ciphertext
        public static string Decrypt(string cipherText, string passPhrase)
        {
            try
            {
                byte[] initVectorBytes = Encoding.ASCII.GetBytes(initVector);

                //convert our encrypted data from a base64 to byte array      
                byte[] CipherTextBytes = Convert.FromBase64String(cipherText);

                //use 'PassPhrase' to create a key for the decryption.      
                PasswordDeriveBytes Key1 = new PasswordDeriveBytes(passPhrase, null);

                //create a Decryptor from our existing Key Bytes      
                byte[] KeyBytes = Key1.GetBytes(keysize / 8);

                RijndaelManaged SymmetricKey = new RijndaelManaged();

                SymmetricKey.Mode = CipherMode.CBC;     //set the mode for operation of the Encryptor

                ICryptoTransform Encryptor = SymmetricKey.CreateDecryptor(KeyBytes, initVectorBytes);

                //create a new MemoryStream object                  
                MemoryStream MemStream = new MemoryStream(CipherTextBytes);

                //define a stream & read it on the memory stream using the Encryptor      
                CryptoStream CryptoStream = new CryptoStream(MemStream, Encryptor, CryptoStreamMode.Read);

                //create an array to store the decrypted data      
                byte[] PlainTextBytes = new byte[CipherTextBytes.Length];

                //get our decrypted data    
                int ByteCount = CryptoStream.Read(PlainTextBytes, 0, PlainTextBytes.Length);

                MemStream.Close();

                CryptoStream.Close();

                //return the Decrypted Data as a string
                return Encoding.UTF8.GetString(PlainTextBytes, 0, ByteCount);
            } catch
            {

            }
            return "-1";
        }
    }
}
