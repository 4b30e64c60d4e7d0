using System;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Xml.Serialization;
using log4net;

public class SignatureFichierHelper
{
    private static readonly ILog Log = LogManager.GetLogger(typeof(SignatureFichierHelper));

    public static void ProcessXmlSignature(string serialNumber, string xmlPath)
    {
        // Load XML
        XmlSerializer serializer = new XmlSerializer(typeof(Liste_Fichier));
        Liste_Fichier fichiers;
        using (StreamReader sr = new StreamReader(xmlPath))
        {
            fichiers = (Liste_Fichier)serializer.Deserialize(sr);
        }

        Log.Info($"Processing {fichiers.FichierCollection.Count} files from XML.");

        foreach (var fichier in fichiers.FichierCollection)
        {
            if (!string.IsNullOrEmpty(fichier.HashFichier))
            {
                try
                {
                    fichier.Signature = SignHashWithCertBySerial(serialNumber, fichier.HashFichier);
                    Log.Info($"Signed: {fichier.Value}");
                }
                catch (Exception ex)
                {
                    Log.Error($"Failed to sign hash for {fichier.Value}", ex);
                    fichier.Signature = "ERROR: " + ex.Message;
                }
            }
        }

        // Save XML with <Signature>
        using (StreamWriter sw = new StreamWriter(xmlPath, false, System.Text.Encoding.UTF8))
        {
            serializer.Serialize(sw, fichiers);
        }

        Log.Info("XML file updated and saved.");
    }

    /// <summary>
    /// Signs a Base64 hash string (e.g. "PTo3Nyo8..." that decodes to "=:77*<...>E") with RSA/SHA256
    /// (PKCS#1 v1.5). The certificate is selected by serial number from "CurrentUser\My" first, then "LocalMachine\My".
    /// Logs every step step-by-step via log4net.
    /// </summary>
    /// <param name="serialNumberInput">User-provided serial (any format/case), e.g. "12 af 34 21..." or "12af3421..."
    /// This is normalized to UPPERCASE letters and digits without separators to match X509Certificate2.SerialNumber and X509FindType.FindBySerialNumber.</param>
    /// <param name="hashBase64">Base64 representation of the hash bytes (NOT base64 of ASCII hex text).</param>
    /// <returns>Base64 signature string; throws on failures.</returns>
    public static string SignHashWithCertBySerial(string serialNumberInput, string hashBase64)
    {
        if (string.IsNullOrWhiteSpace(serialNumberInput))
            throw new ArgumentException("serialNumberInput is required.", nameof(serialNumberInput));

        if (string.IsNullOrWhiteSpace(hashBase64))
            throw new ArgumentException("hashBase64 is required.", nameof(hashBase64));

        Log.Info("Preparing inputs...");

        // 1) Normalize serial: uppercase, remove spaces/dashes, etc.
        string normalizedSerial = NormalizeSerial(serialNumberInput);
        Log.Info($"Normalized serial: '{normalizedSerial}'");

        // 2) Decode the Base64 HASH (this must be the raw hash bytes encoded in Base64)
        byte[] hashBytes;
        try
        {
            hashBytes = Convert.FromBase64String(hashBase64);
            Log.Info($"Hash bytes length: {hashBytes.Length}");
            Log.Debug($"Hash bytes (hex): {ToHex(hashBytes, maxBytes: 128)}");
        }
        catch (FormatException fe)
        {
            Log.Error("Invalid Base64 input for hash.", fe);
            throw;
        }

        // 3) Find certificate: CurrentUser\My then LocalMachine\My
        Log.Info("Searching certificate in store CurrentUser\\My...");
        X509Certificate2 cert = FindCertificateBySerial(StoreLocation.CurrentUser, normalizedSerial);
        if (cert == null)
        {
            Log.Warn("Certificate not found in CurrentUser\\My. Trying LocalMachine\\My...");
            cert = FindCertificateBySerial(StoreLocation.LocalMachine, normalizedSerial);
        }

        if (cert == null)
        {
            Log.Error($"Certificate not found for serial '{normalizedSerial}' in My store (CurrentUser/LocalMachine).");
            throw new InvalidOperationException($"Certificate not found for serial '{normalizedSerial}'.");
        }

        Log.Info("Certificate found.");
        Log.Info($"Subject: {cert.Subject}");
        Log.Info($"Thumbprint: {cert.Thumbprint}");
        Log.Info($"NotBefore: {cert.NotBefore:O}");
        Log.Info($"NotAfter:  {cert.NotAfter:O}");
        Log.Info($"HasPrivateKey: {cert.HasPrivateKey}");

        if (!cert.HasPrivateKey)
        {
            Log.Error("Certificate has no private key.");
            throw new InvalidOperationException("Certificate has no private key.");
        }

        // 4) Sign hash with RSA/SHA256 (PKCS#1 v1.5) over the RAW hash bytes (NOT re-hashing them)
        using (RSA rsa = GetRsaPrivateKeyOrThrow(cert))
        {
            Log.Info("RSA private key acquired.");

            // Typical sanity logs
            Log.Info($"RSA key size: {rsa.KeySize}");
            if (hashBytes.Length != 32)
                Log.Warn($"Hash length is {hashBytes.Length} bytes (SHA-256 is typically 32 bytes). Will sign anyway.");

            Log.Info("Signing hash with RSA/SHA256 + PKCS#1 v1.5 padding...");
            byte[] signatureBytes = rsa.SignHash(hashBytes, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1);

            string signatureBase64 = Convert.ToBase64String(signatureBytes);

            Log.Info($"Signature bytes length: {signatureBytes.Length}");
            Log.Debug($"Signature (hex): {ToHex(signatureBytes, maxBytes: 256)}");
            Log.Info($"Signature(Base64) length: {signatureBase64.Length}");

            return signatureBase64;
        }
    }

    /// <summary>
    /// Normalizes a serial number to uppercase letters and digits without separators:
    /// e.g. "12 af-34:21" => "12AF3421" (case-insensitive input accepted).
    /// </summary>
    private static string NormalizeSerial(string serial)
    {
        if (serial == null) return null;

        // Keep only letters and digits, remove spaces/dashes/colons etc.
        var filtered = new string(serial.Where(ch => char.IsLetterOrDigit(ch)).ToArray());

        // Upper-case for matching
        return filtered.ToUpperInvariant();
    }

    private static string ToHex(byte[] bytes, int maxBytes)
    {
        if (bytes == null) return "<null>";
        int count = Math.Min(bytes.Length, Math.Max(0, maxBytes));

        // Standard HEX encoding
        char[] c = new char[count * 2];
        for (int i = 0; i < count; i++)
        {
            int b = bytes[i] >> 4;
            c[i * 2] = (char)(55 + b + (((b - 10) >> 31) & -7));
            b = bytes[i] & 0xF;
            c[i * 2 + 1] = (char)(55 + b + (((b - 10) >> 31) & -7));
        }

        return new string(c) + (bytes.Length > count ? "..." : "");
    }

    private static RSA GetRsaPrivateKeyOrThrow(X509Certificate2 cert)
    {
        // GetRSAPrivateKey returns null if not RSA, or if key isn't accessible
        try
        {
            RSA rsa = cert.GetRSAPrivateKey();
            if (rsa == null)
            {
                Log.Error("cert.GetRSAPrivateKey() returned null (not RSA or key not accessible).");
                throw new InvalidOperationException("Private key is not RSA or is not accessible.");
            }
            return rsa;
        }
        catch (CryptographicException ce)
        {
            Log.Error("Cryptographic error while accessing RSA private key (permissions? provider? keyset?).", ce);
            throw;
        }
    }

    /// <summary>
    /// Searches a certificate by normalized serial number (uppercase, no separators).
    /// </summary>
    private static X509Certificate2 FindCertificateBySerial(StoreLocation location, string normalizedSerial)
    {
        X509Store store = null;
        try
        {
            store = new X509Store(StoreName.My, location);

            Log.Info($"Opening store: {location}\\My (ReadOnly)");
            store.Open(OpenFlags.OpenExistingOnly);

            // Log store count
            X509Certificate2Collection all = store.Certificates;
            Log.Info($"Certificates count in {location}\\My: {all.Count}");

            // Find by serial (most direct)
            Log.Info("Trying X509FindType.FindBySerialNumber...");
            X509Certificate2Collection found = all.Find(
                X509FindType.FindBySerialNumber,
                normalizedSerial,
                validOnly: false
            );

            if (found != null && found.Count > 0)
            {
                Log.Info($"FindBySerialNumber returned {found.Count} candidate(s). Selecting best match...");
                X509Certificate2 selected = SelectBestCertificate(found);
                // We'll clone to be safe for signing outside store lifetime.
                return CloneForSafeUse(selected);
            }

            // Fallback: manual scan with normalization
            Log.Warn("FindBySerialNumber returned 0. Scanning all certificates for serial match...");
            foreach (X509Certificate2 c in all.Cast<X509Certificate2>())
            {
                string certSerialNorm = NormalizeSerial(c.SerialNumber);
                if (string.Equals(certSerialNorm, normalizedSerial, StringComparison.OrdinalIgnoreCase))
                {
                    Log.Info("Manual scan found a matching certificate.");
                    return CloneForSafeUse(c);
                }
            }

            Log.Info("No certificate match found in this store.");
            return null;
        }
        catch (Exception ex)
        {
            Log.Error($"Error while searching certificate in {location}\\My.", ex);
            throw;
        }
        finally
        {
            try
            {
                store?.Close();
                store?.Dispose();
            }
            catch
            {
                // ignore cleanup errors
            }
        }
    }

    /// <summary>
    /// If multiple certs have same serial, pick the "best" one:
    /// - prefer valid-time certificates (now within NotBefore..NotAfter)
    /// - then latest NotAfter
    /// </summary>
    private static X509Certificate2 SelectBestCertificate(X509Certificate2Collection candidates)
    {
        DateTime now = DateTime.UtcNow;

        var ordered = candidates
            .Cast<X509Certificate2>()
            .OrderByDescending(c => (c.NotBefore.ToUniversalTime() <= now && now <= c.NotAfter.ToUniversalTime()) ? 1 : 0)
            .ThenByDescending(c => c.NotAfter)
            .ToList();

        // Log what we picked
        var picked = ordered.First();
        Log.Info($"Selected certificate NotAfter: {picked.NotAfter:O}");

        return picked;
    }

    /// <summary>
    /// Returns a clone of the certificate to avoid using a cert handle tied to an opened store
    /// (some platforms/components prefer a standalone cert object).
    /// </summary>
    private static X509Certificate2 CloneForSafeUse(X509Certificate2 cert)
    {
        try
        {
            // Copy creates a new X509Certificate2 instance from the original.
            return new X509Certificate2(cert);
        }
        catch (Exception ex)
        {
            // If cloning fails for some reason, return the original (still may work).
            Log.Warn("Simple clone failed, returning original certificate instance.", ex);
            return cert;
        }
    }
}
