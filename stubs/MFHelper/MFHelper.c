/* Stand-in for the native key checker MFHelper that RegisterManager imports. It is a licence
 * check and stays in force: this stand-in refuses every key. */

/* 0 accepts a key; anything else refuses it. */
int fnInitialize(const char *key, int a, int b, int c)
{
    (void)key; (void)a; (void)b; (void)c;
    return 1;
}

/* Nonzero accepts a key; 0 refuses it. */
int fnIsValidKey(const char *key, unsigned char a, unsigned char b, unsigned char c,
                 unsigned char max, unsigned char max2)
{
    (void)key; (void)a; (void)b; (void)c; (void)max; (void)max2;
    return 0;
}
