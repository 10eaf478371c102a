/* Stands in for the Windows sign-in that 027's LoginForm calls by P/Invoke: LogonUser (Advapi32.dll) and
 * CloseHandle (kernel32.dll), mapped to this library by Mono's dllmap in the assembly's .config.
 * LogonUser accepts an account and password found in the directory stand-in's users file
 * (stubs/Directorio: one user a line, account:password:Group1,...; the file named by the environment
 * variable ESCOLAR_DIRECTORIO, else /tmp/escolar-directorio.txt). The domain is not checked: this machine
 * has one. On success *token is a new non-zero handle and 1 is returned; otherwise *token = 0 and 0.
 *   build: gcc -shared -fPIC -o libiniciosesion.so iniciosesion.c */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static intptr_t ultimo = 0;

int LogonUser(const char *usuario, const char *dominio, const char *password, int tipo, int proveedor, intptr_t *token)
{
    const char *ruta = getenv("ESCOLAR_DIRECTORIO");
    char linea[1024];
    FILE *f;
    int valido = 0;

    *token = 0;
    if (usuario == NULL || password == NULL) return 0;
    f = fopen(ruta != NULL && *ruta ? ruta : "/tmp/escolar-directorio.txt", "r");
    if (f == NULL) return 0;
    while (!valido && fgets(linea, sizeof linea, f) != NULL) {
        char *cuenta = linea, *clave, *fin;
        linea[strcspn(linea, "\r\n")] = 0;
        if (linea[0] == '#' || (clave = strchr(linea, ':')) == NULL) continue;
        *clave++ = 0;
        if ((fin = strchr(clave, ':')) != NULL) *fin = 0;
        valido = strcasecmp(cuenta, usuario) == 0 && strcmp(clave, password) == 0;
    }
    fclose(f);
    if (valido) *token = ++ultimo;
    return valido;
}

int CloseHandle(intptr_t handle)
{
    return handle != 0;
}
