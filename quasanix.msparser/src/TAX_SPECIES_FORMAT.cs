namespace quasanix.msparser {

/// <summary>
/// Native enum passed across as int and cast. Its numbers are the native library's; no managed
/// caller names a member, so none is listed here.
/// </summary>
public enum TAX_SPECIES_FORMAT {
}

}
