#!/usr/bin/env python3
# Stand-in for Windows' `reg import FILE.reg`: lays the keys and values of a .reg file into Mono's
# folder-backed registry, HKEY_LOCAL_MACHINE and HKEY_CLASSES_ROOT under $MONO_REGISTRY_PATH
# (default /etc/mono/registry), HKEY_CURRENT_USER under $HOME/.mono/registry.
# Mono opens a key through its lowercased path, while Windows lists subkeys in the case they were
# written in. So each key is a folder under the name the file gives, with a symlink under the
# lowercased name beside it: GetSubKeyNames lists the given name, and the key opens.
# Reads the lines `"Name"="text"`, `@="text"` and `"Name"=dword:0000000c`.
import os
import re
import sys
import xml.etree.ElementTree as ET

machine = os.environ.get('MONO_REGISTRY_PATH', '/etc/mono/registry')
hives = {'HKEY_LOCAL_MACHINE': os.path.join(machine, 'LocalMachine'),
         'HKEY_CLASSES_ROOT': os.path.join(machine, 'ClassesRoot'),
         'HKEY_CURRENT_USER': os.path.expanduser('~/.mono/registry/CurrentUser')}


def open_key(path):
    hive, *names = path.split('\\')
    folder = hives[hive]
    os.makedirs(folder, exist_ok=True)
    for name in names:
        given, lower = os.path.join(folder, name), os.path.join(folder, name.lower())
        if not os.path.lexists(given) and not os.path.lexists(lower):
            os.mkdir(given)
        if not os.path.lexists(lower):
            os.symlink(name, lower)
        folder = given if os.path.lexists(given) else lower
    return folder


def set_value(folder, name, kind, text):
    file = os.path.join(folder, 'values.xml')
    root = ET.parse(file).getroot() if os.path.exists(file) else ET.Element('values')
    for old in [v for v in root if v.get('name') == name]:
        root.remove(old)
    value = ET.SubElement(root, 'value', name=name, type=kind)
    value.text = text
    ET.ElementTree(root).write(file)


def unquote(text):
    return re.sub(r'\\(.)', r'\1', text)


folder = None
with open(sys.argv[1], encoding='utf-8-sig') as reg:
    for line in reg:
        line = line.strip()
        if line.startswith('[') and line.endswith(']'):
            folder = open_key(line[1:-1])
            continue
        match = re.match(r'^(@|"((?:[^"\\]|\\.)*)")=(?:"((?:[^"\\]|\\.)*)"|dword:([0-9a-fA-F]{8}))$', line)
        if folder and match:
            name = '' if match.group(1) == '@' else unquote(match.group(2))
            if match.group(4) is not None:
                number = int(match.group(4), 16)
                set_value(folder, name, 'int', str(number - (1 << 32) if number >= 1 << 31 else number))
            else:
                set_value(folder, name, 'string', unquote(match.group(3)))
