/// <summary>
/// Holds one fixed twelve-string record per product edition as public static arrays.
/// LicensingCls.GetHdrFileContent picks one by looking for a version substring and passes it,
/// unchanged, to clpInit as a marshalled string array. The fields are not readonly and are not
/// copied before use, so changing a field or one of its elements affects every later licensing
/// session.
/// </summary>
public class ClpApp {
    /// <summary>
    /// Selected when the version contains "4.1.5". In every record here, the tenth element repeats
    /// the field name's trailing number and the last two elements are "19" and "9".
    /// </summary>
    public static string[] AV34CU92_AVQ_PPSDE_001_1 = { "ObriRa Standard ENG (DE)", "467738011447469b3b0ab92a55021b185a758a3214b8715804", "AVQ_PPSDE-001", "0215185484061db2716607781018619e1a32bc7f563e2f0b55", "0001-0001", "44841e35b2754d212f174f11be1b10bf274b4775707c559929", "licensing.example", "0a89476e3a2136655fae05099340671f0b326014a633049446", "http://licensing.example/partners/AV34CU92/clp.php", "1", "19", "9" };
    /// <summary>
    /// Selected for versions containing "4.1.1". That test runs first, so a version such as
    /// "4.1.12" also resolves to this record.
    /// </summary>
    public static string[] AV34CU92_AVQ_PPSUK_001_2 = { "ObriRa Standard ENG (UK)", "78522b7e14554aa0190e8e7037467d704317fb241588604539", "AVQ_PPSUK-001", "1c0b1f529d3f26b077731624165a70aa6633a97c701c3f2f79", "0001-0001", "75f26937912a4d4226376249f337268f4456427e35576ea829", "licensing.example", "1a8a4347003d16496ab30939cb6178177d114c5dae0415b359", "http://licensing.example/partners/AV34CU92/clp.php", "2", "19", "9" };
    public static string[] AV34CU92_AVQ_PPSUS_001_3 = { "ObriRa Standard ENG (US)", "47641b0c244554a4293dce4538243a746b1d9a662dca597430", "AVQ_PPSUS-001", "15321464b3273abe7278173a097c75fc3f0bb05b483b070e7e", "0001-0001", "42fb2037a97d77077e186241922849a47647432b39447c9809", "licensing.example", "498f783245170a5e72861532975a4626182c4a129b3534ba24", "http://licensing.example/partners/AV34CU92/clp.php", "3", "19", "9" };
    public static string[] AV34CU92_AVQ_PPSUKCorp_001_4 = { "ObriRa Standard ENG (UK Corp group)", "676f1007291c77b2304d897a6d3929091a7caa3c0caf715a01", "AVQ_PPSUKC-001", "7803464aae2329876064413b064961931511ae523414032662", "0001-0001", "72ff16468d274a063f044667920606b5646c1c7e077e1d920b", "licensing.example", "328f7e69402e2b7d4af21013894b7a282430746fac013bbe42", "http://licensing.example/partners/AV34CU92/clp.php", "4", "19", "9" };
    public static string[] AV34CU92_AVQ_PPSUKFCorp_001_7 = { "ObriRa Standard FR (FR Corp group)", "58792b07241d4c9c343fad6051063f335f11a13033b8415713", "AVQ_PPSFRC-001", "7b165b1589150dab526e30350c6b5299362bc47043202f795f", "0001-0001", "6c99360f8e406b10183148419b1d2aa45658087d211d41aa25", "licensing.example", "31cc45764b252f1f478f2839c9247a3d027642409d123a9a27", "http://licensing.example/partners/AV34CU92/clp.php", "7", "19", "9" };
    /// <summary>
    /// Selected for versions containing "4.1.3".
    /// </summary>
    public static string[] AV34CU92_AVQ_PPSFR_001_6 = { "ObriRa Standard FR (FR)", "7c642329786a56ae1d27a45e4b4b790d6640863c33bb5e3217", "AVQ_PPSFR-001", "3d0a184d8e24498e7d344603227546856010b72a79477a2f6a", "0001-0001", "729f1d2fc8414a132413746df81615902a751d3531446dbc3d", "licensing.example", "0cb77c5a3a057868578c3d14a96971317c146215af3331876b", "http://licensing.example/partners/AV34CU92/clp.php", "6", "19", "9" };
    /// <summary>
    /// Selected for "4.1.2", which is tested only after every other pattern has failed to match.
    /// </summary>
    public static string[] AV34CU92_AVQ_PPSSP_001_5 = { "ObriRa Standard ENG (ESP)", "6379171a297c758a164fcb5f7543000f674da6030d985f6a1e", "AVQ_PPSSP-001", "1b277912aa62248e5b571a7a06457d8e1e3d99616b06742568", "0001-0001", "66a8140aa46355337f08186cbe1f0ea4234746340e444b9365", "licensing.example", "1acc2468427c106468b20346a840354a1b7342518c034ece25", "http://licensing.example/partners/AV34CU92/clp.php", "5", "19", "9" };

    /// <summary>
    /// Has nothing to initialize because every field is static, so instances carry no state.
    /// </summary>
    public ClpApp() {
    }
}
