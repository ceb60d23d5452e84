/// <summary>
/// Stand-in for the C run-time's FILE structure, which Form1's fHandle field names. It is declared
/// empty because Form1 only holds a pointer to it.
/// </summary>
internal struct _iobuf
{
}
