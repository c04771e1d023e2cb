namespace InternetExplorerTweaks
{
    /// <summary>
    /// Disables changes to "Publisher Certificate" options.
    /// </summary>
    public class ProhibitPublisherCertificate : PolicyValueRegistryTweak
    {
        public override string Name { get { return NorlaRiaLocals.InternetExplorer.ProhibitPublisherCertificate; } }
        public override string Description { get { return string.Empty; } }
    }

    /// <summary>
    /// Disables changes to "Rating" options.
    /// </summary>
    public class ProhibitRating : PolicyValueRegistryTweak
    {
        public override string Name { get { return NorlaRiaLocals.InternetExplorer.ProhibitRating; } }
        public override string Description { get { return string.Empty; } }
    }

    /// <summary>
    /// Disables changes to "Security Certificates" options.
    /// </summary>
    public class ProhibitSecurityCertificates : PolicyValueRegistryTweak
    {
        public override string Name { get { return NorlaRiaLocals.InternetExplorer.ProhibitSecurityCertificates; } }
        public override string Description { get { return string.Empty; } }
    }

    /// <summary>
    /// Disables changes to "Site Certificate" options.
    /// </summary>
    public class ProhibitSiteCertificate : PolicyValueRegistryTweak
    {
        public override string Name { get { return NorlaRiaLocals.InternetExplorer.ProhibitSiteCertificate; } }
        public override string Description { get { return string.Empty; } }
    }

    /// <summary>
    /// Disables changes to "Temporary Internet Files" options.
    /// </summary>
    public class ProhibitTempFilesIE : PolicyValueRegistryTweak
    {
        public override string Name { get { return NorlaRiaLocals.InternetExplorer.ProhibitTempFilesIE; } }
        public override string Description { get { return string.Empty; } }
    }

    /// <summary>
    /// Disables changes to "Temporary Files" options.
    /// </summary>
    public class ProhibitTemporaryFiles : PolicyValueRegistryTweak
    {
        public override string Name { get { return NorlaRiaLocals.InternetExplorer.ProhibitTemporaryFiles; } }
        public override string Description { get { return string.Empty; } }
    }
}
