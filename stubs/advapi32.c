/* Stand-in for ADVAPI32 on this host: RegOpenKeyExA. The program's declaration
 * passes the result handle by value, so it arrives as a null pointer; Windows
 * answers that with ERROR_INVALID_PARAMETER and opens nothing. This host has
 * no native registry, so a key asked for with a real pointer is not found. */
#define ERROR_FILE_NOT_FOUND 2
#define ERROR_INVALID_PARAMETER 87

int RegOpenKeyExA(int hkey, const char *subkey, int options, int sam, void *result)
{
    (void)hkey; (void)subkey; (void)options; (void)sam;
    return result ? ERROR_FILE_NOT_FOUND : ERROR_INVALID_PARAMETER;
}
