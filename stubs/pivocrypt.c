/*
 * Stand-in for pivocrypt.dll / pivocrypt64.dll (the licence library behind the login)
 * on Mono/Linux, built as libpivocrypt.so and mapped in EGRing2.exe.config.
 *
 * It always refuses: every check returns 0 and pivoCryptMakeKey makes no key (the
 * key argument is left untouched) and returns 0. The program declares the string
 * arguments ByRef; Mono does not marshal those (MarshalDirectiveException, which
 * Check_Login takes as a refusal), so these are not reached from it; they read nothing.
 */

int pivoCryptMakeKey(char **serial, char **key)
{
    (void)serial; (void)key;
    return 0;
}

int pivoCryptCheck(char **section, char **header)
{
    (void)section; (void)header;
    return 0;
}

int pivoCryptCheck_CU(char **section, char **header)
{
    (void)section; (void)header;
    return 0;
}

int pivoCryptCheckValue(char **serial, char **releaseKey, char **header)
{
    (void)serial; (void)releaseKey; (void)header;
    return 0;
}
