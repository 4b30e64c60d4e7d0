/*
 * Tests that SignatureFichierHelper.ProcessXmlSignature rewrites a serialized file list so that
 * each entry with a hash gets a base64 RSA signature, and an error text when the serial matches no
 * certificate. Each test instance first builds a temporary folder and a self-signed PKCS#12 file.
 * It then adds the certificate to the CurrentUser My store and persists the private key in a named
 * key container. Dispose undoes all three. Each test writes the list with the program's
 * serializer, runs the helper, and reads the result back with a plain XmlSerializer.
 */
using System;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Xml.Serialization;
using WindowsApplication1;
using Xunit;

// SignatureFichierHelper signs the hashes of a Liste_Fichier file with a certificate of the user's store.
public class SignatureFichierHelperTests : IDisposable
{
    /// <summary>
    /// The GUID in "N" format makes the folder unique to each test instance, so tests that run side
    /// by side do not share files.
    /// </summary>
    private readonly string dossier = Path.Combine(Path.GetTempPath(), "SignatureFichierHelperTests-" + Guid.NewGuid().ToString("N"));
    private readonly X509Certificate2 certificat;

    public SignatureFichierHelperTests()
    {
        Directory.CreateDirectory(dossier);
        string p12 = Path.Combine(dossier, "sign.p12");
        // The generator must return 0, or the constructor fails before any test runs.
        Assert.Equal(0, new ClsZALDALIX().EbicsGenerateSelfPK12(1, 2048, p12, "secret", "C=FR,O=Tests,CN=Signature fichiers", "SIGN", 0x40));
        // Exportable lets ExportParameters(true) below read the private key out of this
        // certificate.
        certificat = new X509Certificate2(p12, "secret", X509KeyStorageFlags.PersistKeySet | X509KeyStorageFlags.Exportable);
        using (var magasin = new X509Store(StoreName.My, StoreLocation.CurrentUser))
        {
            magasin.Open(OpenFlags.ReadWrite);
            magasin.Add(certificat);
        }
        // Mono's store keeps the certificate alone; it finds the private key in the key container named
        // after the hash of the certificate's signed part.
        using (var cle = new RSACryptoServiceProvider(new CspParameters { KeyContainerName = ConteneurCle() }))
        {
            // The private parameters go into the named container, and PersistKeyInCsp keeps them
            // there after this provider is disposed.
            cle.ImportParameters(certificat.GetRSAPrivateKey().ExportParameters(true));
            cle.PersistKeyInCsp = true;
        }
    }

    private string ConteneurCle()
    {
        // The signed part is the first element of the certificate's DER sequence; its signature is SHA256withRSA.
        byte[] der = certificat.RawData;
        // The first call skips the header of the outer sequence, landing on the header of its
        // first element. The second call returns where that element's content starts and how long
        // it is, so the hashed range covers the element's header and content.
        int debut = EnteteDer(der, 0, out _);
        int contenu = EnteteDer(der, debut, out int longueur);
        using (var sha = SHA256.Create())
            return BitConverter.ToString(sha.ComputeHash(der, debut, contenu + longueur - debut)).Replace("-", "");
    }

    // Returns where the content of the DER element at i starts, and its length.
    private static int EnteteDer(byte[] der, int i, out int longueur)
    {
        // Below 0x80 the byte is the length itself. Otherwise its low seven bits count the length
        // bytes that follow: for 82 01 F4, octets is 2, longueur is 500 and the content starts at
        // i + 4.
        int octets = der[i + 1] < 0x80 ? 0 : der[i + 1] & 0x7f;
        longueur = octets == 0 ? der[i + 1] : 0;
        for (int k = 0; k < octets; k++)
            longueur = longueur * 256 + der[i + 2 + k];
        return i + 2 + octets;
    }

    public void Dispose()
    {
        using (var magasin = new X509Store(StoreName.My, StoreLocation.CurrentUser))
        {
            magasin.Open(OpenFlags.ReadWrite);
            magasin.Remove(certificat);
        }
        using (var cle = new RSACryptoServiceProvider(new CspParameters { KeyContainerName = ConteneurCle() }))
            cle.PersistKeyInCsp = false;
        Directory.Delete(dossier, true);
    }

    // Two files with the base64 SHA-256 of their content, one with no hash, written by the program's serializer.
    private string EcrireListe()
    {
        var liste = new Communication.Liste_Fichier();
        using (var sha = SHA256.Create())
        {
            liste.Add(new Communication.Fichier(@"C:\envoi\virements.xml") { HashFichier = Convert.ToBase64String(sha.ComputeHash(Encoding.UTF8.GetBytes("virements"))) });
            liste.Add(new Communication.Fichier(@"C:\envoi\prelevements.xml") { HashFichier = Convert.ToBase64String(sha.ComputeHash(Encoding.UTF8.GetBytes("prelevements"))) });
        }
        // This entry has no HashFichier, and the tests expect it to stay unsigned.
        liste.Add(new Communication.Fichier(@"C:\envoi\lisezmoi.txt"));
        string chemin = Path.Combine(dossier, "Files_To_Sign.XML");
        // The serializer takes the object by ref, so it needs a variable of type object.
        object objet = liste;
        Classes_Teletransmission_EBICS.SerializeObjectToFileXML(chemin, ref objet, typeof(Communication.Liste_Fichier), false);
        return chemin;
    }

    private static Communication.FichierCollection Lire(string chemin)
    {
        using (var lecteur = new StreamReader(chemin))
            return ((Communication.Liste_Fichier)new XmlSerializer(typeof(Communication.Liste_Fichier)).Deserialize(lecteur)).FichierCollection;
    }

    [Fact]
    public void SignsEachHashWithTheCertificateOfTheSerial()
    {
        string chemin = EcrireListe();
        // The hex serial is split into pairs joined by spaces and lowercased, so "0A1B" becomes
        // "0a 1b".
        string serie = string.Join(" ", Enumerable.Range(0, certificat.SerialNumber.Length / 2).Select(i => certificat.SerialNumber.Substring(2 * i, 2))).ToLowerInvariant();

        SignatureFichierHelper.ProcessXmlSignature(serie, chemin);

        var fichiers = Lire(chemin);
        using (RSA cle = certificat.GetRSAPublicKey())
            for (int i = 0; i < 2; i++)
                Assert.True(cle.VerifyHash(Convert.FromBase64String(fichiers[i].HashFichier), Convert.FromBase64String(fichiers[i].Signature), HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1));
        Assert.Null(fichiers[2].Signature);
    }

    [Fact]
    public void UnknownSerialLeavesAnErrorInEachSignature()
    {
        string chemin = EcrireListe();

        // This serial matches no certificate in the store, so each hashed entry gets a Signature
        // starting with "ERROR: " instead of an exception.
        SignatureFichierHelper.ProcessXmlSignature("00 de ad be ef", chemin);

        var fichiers = Lire(chemin);
        Assert.StartsWith("ERROR: ", fichiers[0].Signature);
        Assert.StartsWith("ERROR: ", fichiers[1].Signature);
        Assert.Null(fichiers[2].Signature);
    }
}
